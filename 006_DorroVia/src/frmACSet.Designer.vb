<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmACSet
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
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboC763 = New System.Windows.Forms.ComboBox()
        Me.LKC35 = New System.Windows.Forms.LinkLabel()
        Me.ComboC746 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC769 = New System.Windows.Forms.ComboBox()
        Me.LKSup = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboC747 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboC807 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ComboC808 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC880 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboC881 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btnOut2.Location = New System.Drawing.Point(150, 344)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(92, 38)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "確認"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ComboC763)
        Me.GroupBox3.Controls.Add(Me.LKC35)
        Me.GroupBox3.Controls.Add(Me.ComboC746)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 46)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(349, 116)
        Me.GroupBox3.TabIndex = 937
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "應收帳款提醒"
        '
        'ComboC763
        '
        Me.ComboC763.FormattingEnabled = True
        Me.ComboC763.Location = New System.Drawing.Point(188, 54)
        Me.ComboC763.Name = "ComboC763"
        Me.ComboC763.Size = New System.Drawing.Size(143, 24)
        Me.ComboC763.TabIndex = 621
        '
        'LKC35
        '
        Me.LKC35.BackColor = System.Drawing.Color.Transparent
        Me.LKC35.ForeColor = System.Drawing.Color.Black
        Me.LKC35.LinkColor = System.Drawing.Color.Navy
        Me.LKC35.Location = New System.Drawing.Point(185, 83)
        Me.LKC35.Name = "LKC35"
        Me.LKC35.Size = New System.Drawing.Size(157, 20)
        Me.LKC35.TabIndex = 622
        Me.LKC35.TabStop = True
        Me.LKC35.Text = "設定顧客提醒天數"
        Me.LKC35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC746
        '
        Me.ComboC746.FormattingEnabled = True
        Me.ComboC746.Location = New System.Drawing.Point(159, 24)
        Me.ComboC746.Name = "ComboC746"
        Me.ComboC746.Size = New System.Drawing.Size(86, 24)
        Me.ComboC746.TabIndex = 618
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(-16, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(198, 24)
        Me.Label4.TabIndex = 620
        Me.Label4.Text = "個別顧客提醒天數設定:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(251, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 24)
        Me.Label1.TabIndex = 420
        Me.Label1.Text = "天,未收款。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(-3, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(163, 24)
        Me.Label5.TabIndex = 418
        Me.Label5.Text = "應收帳款提醒：超過"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC769
        '
        Me.ComboC769.FormattingEnabled = True
        Me.ComboC769.Location = New System.Drawing.Point(144, 60)
        Me.ComboC769.Name = "ComboC769"
        Me.ComboC769.Size = New System.Drawing.Size(147, 24)
        Me.ComboC769.TabIndex = 942
        '
        'LKSup
        '
        Me.LKSup.BackColor = System.Drawing.Color.Transparent
        Me.LKSup.ForeColor = System.Drawing.Color.Black
        Me.LKSup.LinkColor = System.Drawing.Color.Navy
        Me.LKSup.Location = New System.Drawing.Point(191, 87)
        Me.LKSup.Name = "LKSup"
        Me.LKSup.Size = New System.Drawing.Size(157, 20)
        Me.LKSup.TabIndex = 943
        Me.LKSup.TabStop = True
        Me.LKSup.Text = "設定廠商期限天數"
        Me.LKSup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(-60, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(202, 24)
        Me.Label6.TabIndex = 941
        Me.Label6.Text = "個別廠商期限設定:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC747
        '
        Me.ComboC747.FormattingEnabled = True
        Me.ComboC747.Location = New System.Drawing.Point(153, 31)
        Me.ComboC747.Name = "ComboC747"
        Me.ComboC747.Size = New System.Drawing.Size(86, 24)
        Me.ComboC747.TabIndex = 940
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(245, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 24)
        Me.Label3.TabIndex = 939
        Me.Label3.Text = "天,未付款。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(-5, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 24)
        Me.Label2.TabIndex = 938
        Me.Label2.Text = "應付帳款提醒：超過"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ComboC747)
        Me.GroupBox2.Controls.Add(Me.ComboC769)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LKSup)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 212)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 116)
        Me.GroupBox2.TabIndex = 945
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "應付帳款提醒"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboC807)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(368, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 116)
        Me.GroupBox1.TabIndex = 946
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "上個月應收帳款提醒"
        '
        'ComboC807
        '
        Me.ComboC807.FormattingEnabled = True
        Me.ComboC807.Location = New System.Drawing.Point(159, 24)
        Me.ComboC807.Name = "ComboC807"
        Me.ComboC807.Size = New System.Drawing.Size(137, 24)
        Me.ComboC807.TabIndex = 618
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(-3, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(163, 24)
        Me.Label9.TabIndex = 418
        Me.Label9.Text = "上個月應收帳款提醒"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ComboC808)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(368, 212)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(349, 116)
        Me.GroupBox4.TabIndex = 947
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "上個月應付帳款提醒"
        '
        'ComboC808
        '
        Me.ComboC808.FormattingEnabled = True
        Me.ComboC808.Location = New System.Drawing.Point(159, 24)
        Me.ComboC808.Name = "ComboC808"
        Me.ComboC808.Size = New System.Drawing.Size(137, 24)
        Me.ComboC808.TabIndex = 618
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(-3, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 24)
        Me.Label7.TabIndex = 418
        Me.Label7.Text = "上個月應付帳款提醒"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC880
        '
        Me.ComboC880.FormattingEnabled = True
        Me.ComboC880.Location = New System.Drawing.Point(163, 12)
        Me.ComboC880.Name = "ComboC880"
        Me.ComboC880.Size = New System.Drawing.Size(167, 24)
        Me.ComboC880.TabIndex = 949
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 24)
        Me.Label8.TabIndex = 948
        Me.Label8.Text = "應收帳款提醒模式:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC881
        '
        Me.ComboC881.FormattingEnabled = True
        Me.ComboC881.Location = New System.Drawing.Point(163, 179)
        Me.ComboC881.Name = "ComboC881"
        Me.ComboC881.Size = New System.Drawing.Size(167, 24)
        Me.ComboC881.TabIndex = 951
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 24)
        Me.Label10.TabIndex = 950
        Me.Label10.Text = "應付帳款提醒模式:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Button1.Location = New System.Drawing.Point(248, 344)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 38)
        Me.Button1.TabIndex = 952
        Me.Button1.Text = "不儲存關閉"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmACSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(364, 391)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboC881)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboC880)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnOut2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmACSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "帳款提醒設定"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOut2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboC763 As System.Windows.Forms.ComboBox
    Friend WithEvents LKC35 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC746 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboC769 As System.Windows.Forms.ComboBox
    Friend WithEvents LKSup As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboC747 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboC807 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboC808 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboC880 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboC881 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
