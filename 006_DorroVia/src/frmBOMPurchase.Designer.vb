<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBOMPurchase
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblloading = New System.Windows.Forms.Label()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnToPruchase = New System.Windows.Forms.Button()
        Me.pan轉採購單 = New System.Windows.Forms.Panel()
        Me.LabC08 = New System.Windows.Forms.Label()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.LabC18 = New System.Windows.Forms.Label()
        Me.TextBoxday = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Labelcount1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TxtC04L2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.pan轉採購單.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblloading
        '
        Me.lblloading.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblloading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblloading.Location = New System.Drawing.Point(427, 218)
        Me.lblloading.Name = "lblloading"
        Me.lblloading.Size = New System.Drawing.Size(171, 20)
        Me.lblloading.TabIndex = 561
        Me.lblloading.Text = "資料處理中，請稍後..."
        Me.lblloading.Visible = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.Location = New System.Drawing.Point(424, 189)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 564
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Location = New System.Drawing.Point(292, 456)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(319, 67)
        Me.Panel2.TabIndex = 558
        Me.Panel2.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 37)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(298, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(140, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 23)
        Me.Label14.TabIndex = 129
        Me.Label14.Text = "0"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(93, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 23)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "/"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 23)
        Me.Label11.TabIndex = 127
        Me.Label11.Text = "0"
        '
        'btnToPruchase
        '
        Me.btnToPruchase.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnToPruchase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnToPruchase.FlatAppearance.BorderSize = 0
        Me.btnToPruchase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnToPruchase.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToPruchase.ForeColor = System.Drawing.Color.Black
        Me.btnToPruchase.Location = New System.Drawing.Point(12, 41)
        Me.btnToPruchase.Name = "btnToPruchase"
        Me.btnToPruchase.Size = New System.Drawing.Size(146, 40)
        Me.btnToPruchase.TabIndex = 557
        Me.btnToPruchase.Text = "材料轉採購單"
        Me.btnToPruchase.UseVisualStyleBackColor = True
        '
        'pan轉採購單
        '
        Me.pan轉採購單.BackgroundImage = My.Resources.Resources.bg1
        Me.pan轉採購單.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pan轉採購單.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan轉採購單.Controls.Add(Me.LabC08)
        Me.pan轉採購單.Controls.Add(Me.ComboC09)
        Me.pan轉採購單.Controls.Add(Me.LabC18)
        Me.pan轉採購單.Controls.Add(Me.TextBoxday)
        Me.pan轉採購單.Controls.Add(Me.Label5)
        Me.pan轉採購單.Controls.Add(Me.Label2)
        Me.pan轉採購單.Controls.Add(Me.TxtC08)
        Me.pan轉採購單.Controls.Add(Me.btnOut2)
        Me.pan轉採購單.Controls.Add(Me.Button1)
        Me.pan轉採購單.Location = New System.Drawing.Point(636, 343)
        Me.pan轉採購單.Name = "pan轉採購單"
        Me.pan轉採購單.Size = New System.Drawing.Size(284, 180)
        Me.pan轉採購單.TabIndex = 562
        Me.pan轉採購單.Visible = False
        '
        'LabC08
        '
        Me.LabC08.BackColor = System.Drawing.Color.Transparent
        Me.LabC08.ForeColor = System.Drawing.Color.Navy
        Me.LabC08.Location = New System.Drawing.Point(101, 96)
        Me.LabC08.Name = "LabC08"
        Me.LabC08.Size = New System.Drawing.Size(127, 21)
        Me.LabC08.TabIndex = 443
        Me.LabC08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(13, 13)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(80, 24)
        Me.LabC18.TabIndex = 442
        Me.LabC18.Text = "據點"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxday
        '
        Me.TextBoxday.Location = New System.Drawing.Point(104, 43)
        Me.TextBoxday.Name = "TextBoxday"
        Me.TextBoxday.Size = New System.Drawing.Size(121, 22)
        Me.TextBoxday.TabIndex = 419
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(13, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 418
        Me.Label5.Text = "採購日期"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(14, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 416
        Me.Label2.Text = "採購人員"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC08
        '
        Me.TxtC08.Location = New System.Drawing.Point(104, 71)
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
        Me.btnOut2.Location = New System.Drawing.Point(192, 125)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(79, 36)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "確認"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(240, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 36)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Labelcount1
        '
        Me.Labelcount1.AutoSize = True
        Me.Labelcount1.ForeColor = System.Drawing.Color.Black
        Me.Labelcount1.Location = New System.Drawing.Point(374, 168)
        Me.Labelcount1.Name = "Labelcount1"
        Me.Labelcount1.Size = New System.Drawing.Size(24, 16)
        Me.Labelcount1.TabIndex = 560
        Me.Labelcount1.Text = "    "
        Me.Labelcount1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Labelcount1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(343, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 559
        Me.Label3.Text = "    "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2Image})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(3, 93)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1003, 721)
        Me.DataGridView1.TabIndex = 563
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.Frozen = True
        Me.G2Image.HeaderText = "圖片"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        '
        'TxtC04L2
        '
        Me.TxtC04L2.AutoSize = True
        Me.TxtC04L2.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04L2.ForeColor = System.Drawing.Color.Navy
        Me.TxtC04L2.Location = New System.Drawing.Point(168, 58)
        Me.TxtC04L2.Name = "TxtC04L2"
        Me.TxtC04L2.Size = New System.Drawing.Size(136, 18)
        Me.TxtC04L2.TabIndex = 1037
        Me.TxtC04L2.Text = "TEST TEST TEST"
        Me.TxtC04L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmBOMPurchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1018, 827)
        Me.Controls.Add(Me.TxtC04L2)
        Me.Controls.Add(Me.lblloading)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnToPruchase)
        Me.Controls.Add(Me.pan轉採購單)
        Me.Controls.Add(Me.Labelcount1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBOMPurchase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "整批需求採購"
        Me.Panel2.ResumeLayout(False)
        Me.pan轉採購單.ResumeLayout(False)
        Me.pan轉採購單.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblloading As System.Windows.Forms.Label
    Friend WithEvents lblimg As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnToPruchase As System.Windows.Forms.Button
    Friend WithEvents pan轉採購單 As System.Windows.Forms.Panel
    Friend WithEvents LabC08 As System.Windows.Forms.Label
    Friend WithEvents ComboC09 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxday As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents btnOut2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Labelcount1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents G2Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtC04L2 As System.Windows.Forms.Label
End Class
