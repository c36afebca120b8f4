<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prnAccBankList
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.往來編號 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.交易日期 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.提出 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.存入 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.餘額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.往來分類 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.來源單別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.來源單號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.備註 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.排序 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdQuest = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo140 = New System.Windows.Forms.ComboBox()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboC12 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC06 = New System.Windows.Forms.ComboBox()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(127, 16)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(271, 24)
        Me.ComboC05.TabIndex = 956
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(22, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 24)
        Me.Label6.TabIndex = 955
        Me.Label6.Text = "往來銀行"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(898, 42)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 59)
        Me.Button2.TabIndex = 943
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(258, 56)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(100, 22)
        Me.TxtDay2.TabIndex = 939
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(13, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 24)
        Me.Label9.TabIndex = 936
        Me.Label9.Text = "往來日期區間"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(127, 56)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(100, 22)
        Me.TxtDay1.TabIndex = 937
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.往來編號, Me.交易日期, Me.提出, Me.存入, Me.餘額, Me.往來分類, Me.來源單別, Me.來源單號, Me.備註, Me.排序, Me.Color})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(2, 102)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(999, 619)
        Me.DataGridView1.TabIndex = 951
        Me.DataGridView1.TabStop = False
        '
        '往來編號
        '
        Me.往來編號.DataPropertyName = "往來編號"
        Me.往來編號.HeaderText = "往來編號"
        Me.往來編號.Name = "往來編號"
        Me.往來編號.ReadOnly = True
        '
        '交易日期
        '
        Me.交易日期.DataPropertyName = "交易日期"
        Me.交易日期.HeaderText = "交易日期"
        Me.交易日期.Name = "交易日期"
        Me.交易日期.ReadOnly = True
        '
        '提出
        '
        Me.提出.DataPropertyName = "提出"
        Me.提出.HeaderText = "提出"
        Me.提出.Name = "提出"
        Me.提出.ReadOnly = True
        '
        '存入
        '
        Me.存入.DataPropertyName = "存入"
        Me.存入.HeaderText = "存入"
        Me.存入.Name = "存入"
        Me.存入.ReadOnly = True
        '
        '餘額
        '
        Me.餘額.DataPropertyName = "餘額"
        Me.餘額.HeaderText = "餘額"
        Me.餘額.Name = "餘額"
        Me.餘額.ReadOnly = True
        '
        '往來分類
        '
        Me.往來分類.DataPropertyName = "往來分類"
        Me.往來分類.HeaderText = "往來分類"
        Me.往來分類.Name = "往來分類"
        Me.往來分類.ReadOnly = True
        Me.往來分類.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        '來源單別
        '
        Me.來源單別.DataPropertyName = "來源單別"
        Me.來源單別.HeaderText = "來源單別"
        Me.來源單別.Name = "來源單別"
        Me.來源單別.ReadOnly = True
        '
        '來源單號
        '
        Me.來源單號.DataPropertyName = "來源單號"
        Me.來源單號.HeaderText = "來源單號"
        Me.來源單號.Name = "來源單號"
        Me.來源單號.ReadOnly = True
        '
        '備註
        '
        Me.備註.DataPropertyName = "備註"
        Me.備註.HeaderText = "備註"
        Me.備註.Name = "備註"
        Me.備註.ReadOnly = True
        '
        '排序
        '
        Me.排序.DataPropertyName = "排序"
        Me.排序.HeaderText = "排序"
        Me.排序.Name = "排序"
        Me.排序.ReadOnly = True
        '
        'Color
        '
        Me.Color.DataPropertyName = "Color"
        Me.Color.HeaderText = "Color"
        Me.Color.Name = "Color"
        Me.Color.ReadOnly = True
        '
        'cmdQuest
        '
        Me.cmdQuest.BackColor = System.Drawing.Color.Transparent
        Me.cmdQuest.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdQuest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdQuest.FlatAppearance.BorderSize = 0
        Me.cmdQuest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuest.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuest.ForeColor = System.Drawing.Color.Black
        Me.cmdQuest.Location = New System.Drawing.Point(680, 42)
        Me.cmdQuest.Name = "cmdQuest"
        Me.cmdQuest.Size = New System.Drawing.Size(103, 59)
        Me.cmdQuest.TabIndex = 950
        Me.cmdQuest.Text = "查詢"
        Me.cmdQuest.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(180, 595)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 947
        Me.Label3.Text = "會科小項"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'Combo140
        '
        Me.Combo140.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo140.FormattingEnabled = True
        Me.Combo140.Location = New System.Drawing.Point(272, 595)
        Me.Combo140.Name = "Combo140"
        Me.Combo140.Size = New System.Drawing.Size(162, 24)
        Me.Combo140.TabIndex = 946
        Me.Combo140.Visible = False
        '
        'cmdExcel
        '
        Me.cmdExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdExcel.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExcel.FlatAppearance.BorderSize = 0
        Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.ForeColor = System.Drawing.Color.Black
        Me.cmdExcel.Location = New System.Drawing.Point(789, 42)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(103, 59)
        Me.cmdExcel.TabIndex = 942
        Me.cmdExcel.Text = "匯出"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(196, 530)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(280, 32)
        Me.ProgressBar1.TabIndex = 935
        Me.ProgressBar1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(233, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 24)
        Me.Label2.TabIndex = 938
        Me.Label2.Text = "~"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(404, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 20)
        Me.Label4.TabIndex = 1006
        Me.Label4.Text = "來源"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'ComboC12
        '
        Me.ComboC12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC12.ForeColor = System.Drawing.Color.Black
        Me.ComboC12.FormattingEnabled = True
        Me.ComboC12.Location = New System.Drawing.Point(507, 56)
        Me.ComboC12.Name = "ComboC12"
        Me.ComboC12.Size = New System.Drawing.Size(141, 24)
        Me.ComboC12.TabIndex = 1007
        Me.ComboC12.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(404, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 20)
        Me.Label5.TabIndex = 1004
        Me.Label5.Text = "往來分類"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC06
        '
        Me.ComboC06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC06.ForeColor = System.Drawing.Color.Black
        Me.ComboC06.FormattingEnabled = True
        Me.ComboC06.Location = New System.Drawing.Point(507, 16)
        Me.ComboC06.Name = "ComboC06"
        Me.ComboC06.Size = New System.Drawing.Size(141, 24)
        Me.ComboC06.TabIndex = 1005
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(344, 213)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(239, 34)
        Me.AA03.TabIndex = 1008
        Me.AA03.Text = "讀取中請稍後......"
        Me.AA03.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(958, 9)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(43, 22)
        Me.LinkLabel2.TabIndex = 1009
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "教學"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prnAccBankList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboC12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboC06)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdQuest)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Combo140)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "prnAccBankList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "銀行往來明細"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboC05 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdQuest As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo140 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboC12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboC06 As System.Windows.Forms.ComboBox
    Friend WithEvents 往來編號 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 交易日期 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 提出 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 存入 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 餘額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 往來分類 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 來源單別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 來源單號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 備註 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 排序 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
End Class
