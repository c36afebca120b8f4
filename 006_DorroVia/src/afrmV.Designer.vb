<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class afrmV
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
        Me.ButTest15 = New System.Windows.Forms.Button()
        Me.ButTest14 = New System.Windows.Forms.Button()
        Me.ButTest13 = New System.Windows.Forms.Button()
        Me.ButTest12 = New System.Windows.Forms.Button()
        Me.ButTest11 = New System.Windows.Forms.Button()
        Me.ButTest10 = New System.Windows.Forms.Button()
        Me.ButTest9 = New System.Windows.Forms.Button()
        Me.ButTest8 = New System.Windows.Forms.Button()
        Me.ButTest7 = New System.Windows.Forms.Button()
        Me.ButTest6 = New System.Windows.Forms.Button()
        Me.ButTest5 = New System.Windows.Forms.Button()
        Me.ButTest4 = New System.Windows.Forms.Button()
        Me.ButTest3 = New System.Windows.Forms.Button()
        Me.ButTest2 = New System.Windows.Forms.Button()
        Me.ButTest1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButTest15
        '
        Me.ButTest15.BackColor = System.Drawing.Color.Transparent
        Me.ButTest15.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest15.FlatAppearance.BorderSize = 0
        Me.ButTest15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest15.Location = New System.Drawing.Point(129, 250)
        Me.ButTest15.Name = "ButTest15"
        Me.ButTest15.Size = New System.Drawing.Size(111, 51)
        Me.ButTest15.TabIndex = 938
        Me.ButTest15.Tag = ""
        Me.ButTest15.UseVisualStyleBackColor = False
        '
        'ButTest14
        '
        Me.ButTest14.BackColor = System.Drawing.Color.Transparent
        Me.ButTest14.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest14.FlatAppearance.BorderSize = 0
        Me.ButTest14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest14.Location = New System.Drawing.Point(12, 456)
        Me.ButTest14.Name = "ButTest14"
        Me.ButTest14.Size = New System.Drawing.Size(111, 41)
        Me.ButTest14.TabIndex = 937
        Me.ButTest14.Tag = ""
        Me.ButTest14.Text = "現金表"
        Me.ButTest14.UseVisualStyleBackColor = False
        '
        'ButTest13
        '
        Me.ButTest13.BackColor = System.Drawing.Color.Transparent
        Me.ButTest13.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest13.FlatAppearance.BorderSize = 0
        Me.ButTest13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest13.Location = New System.Drawing.Point(129, 79)
        Me.ButTest13.Name = "ButTest13"
        Me.ButTest13.Size = New System.Drawing.Size(111, 51)
        Me.ButTest13.TabIndex = 936
        Me.ButTest13.Tag = ""
        Me.ButTest13.Text = "出勤紀錄匯入"
        Me.ButTest13.UseVisualStyleBackColor = False
        '
        'ButTest12
        '
        Me.ButTest12.BackColor = System.Drawing.Color.Transparent
        Me.ButTest12.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest12.FlatAppearance.BorderSize = 0
        Me.ButTest12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest12.Location = New System.Drawing.Point(129, 22)
        Me.ButTest12.Name = "ButTest12"
        Me.ButTest12.Size = New System.Drawing.Size(111, 51)
        Me.ButTest12.TabIndex = 935
        Me.ButTest12.Tag = ""
        Me.ButTest12.Text = "報價單國外轉訂單"
        Me.ButTest12.UseVisualStyleBackColor = False
        '
        'ButTest11
        '
        Me.ButTest11.BackColor = System.Drawing.Color.Transparent
        Me.ButTest11.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest11.FlatAppearance.BorderSize = 0
        Me.ButTest11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest11.Location = New System.Drawing.Point(10, 513)
        Me.ButTest11.Name = "ButTest11"
        Me.ButTest11.Size = New System.Drawing.Size(111, 41)
        Me.ButTest11.TabIndex = 934
        Me.ButTest11.Tag = ""
        Me.ButTest11.Text = "報價單(國外)"
        Me.ButTest11.UseVisualStyleBackColor = False
        '
        'ButTest10
        '
        Me.ButTest10.BackColor = System.Drawing.Color.Transparent
        Me.ButTest10.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest10.FlatAppearance.BorderSize = 0
        Me.ButTest10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest10.Location = New System.Drawing.Point(12, 399)
        Me.ButTest10.Name = "ButTest10"
        Me.ButTest10.Size = New System.Drawing.Size(111, 41)
        Me.ButTest10.TabIndex = 933
        Me.ButTest10.Tag = ""
        Me.ButTest10.Text = "會卡到期通知 TEST"
        Me.ButTest10.UseVisualStyleBackColor = False
        '
        'ButTest9
        '
        Me.ButTest9.BackColor = System.Drawing.Color.Transparent
        Me.ButTest9.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest9.FlatAppearance.BorderSize = 0
        Me.ButTest9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest9.Location = New System.Drawing.Point(11, 284)
        Me.ButTest9.Name = "ButTest9"
        Me.ButTest9.Size = New System.Drawing.Size(111, 41)
        Me.ButTest9.TabIndex = 932
        Me.ButTest9.Tag = ""
        Me.ButTest9.Text = "消費回饋到期作廢"
        Me.ButTest9.UseVisualStyleBackColor = False
        '
        'ButTest8
        '
        Me.ButTest8.BackColor = System.Drawing.Color.Transparent
        Me.ButTest8.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest8.FlatAppearance.BorderSize = 0
        Me.ButTest8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest8.Location = New System.Drawing.Point(129, 421)
        Me.ButTest8.Name = "ButTest8"
        Me.ButTest8.Size = New System.Drawing.Size(111, 51)
        Me.ButTest8.TabIndex = 931
        Me.ButTest8.Tag = ""
        Me.ButTest8.Text = "測試"
        Me.ButTest8.UseVisualStyleBackColor = False
        '
        'ButTest7
        '
        Me.ButTest7.BackColor = System.Drawing.Color.Transparent
        Me.ButTest7.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest7.FlatAppearance.BorderSize = 0
        Me.ButTest7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest7.Location = New System.Drawing.Point(127, 364)
        Me.ButTest7.Name = "ButTest7"
        Me.ButTest7.Size = New System.Drawing.Size(111, 51)
        Me.ButTest7.TabIndex = 930
        Me.ButTest7.Tag = ""
        Me.ButTest7.Text = "DLL"
        Me.ButTest7.UseVisualStyleBackColor = False
        '
        'ButTest6
        '
        Me.ButTest6.BackColor = System.Drawing.Color.Transparent
        Me.ButTest6.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest6.FlatAppearance.BorderSize = 0
        Me.ButTest6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest6.Location = New System.Drawing.Point(12, 228)
        Me.ButTest6.Name = "ButTest6"
        Me.ButTest6.Size = New System.Drawing.Size(111, 41)
        Me.ButTest6.TabIndex = 929
        Me.ButTest6.Tag = ""
        Me.ButTest6.Text = "轉調撥TEST"
        Me.ButTest6.UseVisualStyleBackColor = False
        '
        'ButTest5
        '
        Me.ButTest5.BackColor = System.Drawing.Color.Transparent
        Me.ButTest5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest5.FlatAppearance.BorderSize = 0
        Me.ButTest5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest5.Location = New System.Drawing.Point(12, 172)
        Me.ButTest5.Name = "ButTest5"
        Me.ButTest5.Size = New System.Drawing.Size(111, 41)
        Me.ButTest5.TabIndex = 928
        Me.ButTest5.Tag = ""
        Me.ButTest5.Text = "調撥申請單TEST"
        Me.ButTest5.UseVisualStyleBackColor = False
        '
        'ButTest4
        '
        Me.ButTest4.BackColor = System.Drawing.Color.Transparent
        Me.ButTest4.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest4.FlatAppearance.BorderSize = 0
        Me.ButTest4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest4.Location = New System.Drawing.Point(12, 116)
        Me.ButTest4.Name = "ButTest4"
        Me.ButTest4.Size = New System.Drawing.Size(111, 41)
        Me.ButTest4.TabIndex = 927
        Me.ButTest4.Tag = ""
        Me.ButTest4.Text = "國外報價Flag"
        Me.ButTest4.UseVisualStyleBackColor = False
        '
        'ButTest3
        '
        Me.ButTest3.BackColor = System.Drawing.Color.Transparent
        Me.ButTest3.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest3.FlatAppearance.BorderSize = 0
        Me.ButTest3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest3.Location = New System.Drawing.Point(10, 336)
        Me.ButTest3.Name = "ButTest3"
        Me.ButTest3.Size = New System.Drawing.Size(111, 41)
        Me.ButTest3.TabIndex = 926
        Me.ButTest3.Tag = ""
        Me.ButTest3.Text = "消費回饋 到期簡訊通知"
        Me.ButTest3.UseVisualStyleBackColor = False
        '
        'ButTest2
        '
        Me.ButTest2.BackColor = System.Drawing.Color.Transparent
        Me.ButTest2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest2.FlatAppearance.BorderSize = 0
        Me.ButTest2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest2.Location = New System.Drawing.Point(12, 69)
        Me.ButTest2.Name = "ButTest2"
        Me.ButTest2.Size = New System.Drawing.Size(111, 41)
        Me.ButTest2.TabIndex = 925
        Me.ButTest2.Tag = ""
        Me.ButTest2.Text = "作廢"
        Me.ButTest2.UseVisualStyleBackColor = False
        '
        'ButTest1
        '
        Me.ButTest1.BackColor = System.Drawing.Color.Transparent
        Me.ButTest1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButTest1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButTest1.FlatAppearance.BorderSize = 0
        Me.ButTest1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButTest1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButTest1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButTest1.Location = New System.Drawing.Point(12, 22)
        Me.ButTest1.Name = "ButTest1"
        Me.ButTest1.Size = New System.Drawing.Size(111, 41)
        Me.ButTest1.TabIndex = 924
        Me.ButTest1.Tag = ""
        Me.ButTest1.Text = "開立"
        Me.ButTest1.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(129, 193)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 51)
        Me.Button1.TabIndex = 939
        Me.Button1.Tag = ""
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(127, 307)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 51)
        Me.Button2.TabIndex = 940
        Me.Button2.Tag = ""
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(129, 136)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 51)
        Me.Button3.TabIndex = 941
        Me.Button3.Tag = ""
        Me.Button3.Text = "上下班設定"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(277, 12)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(215, 22)
        Me.txtPath.TabIndex = 942
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(262, 74)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(520, 473)
        Me.DataGridView1.TabIndex = 943
        '
        'afrmV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 571)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ButTest15)
        Me.Controls.Add(Me.ButTest14)
        Me.Controls.Add(Me.ButTest13)
        Me.Controls.Add(Me.ButTest12)
        Me.Controls.Add(Me.ButTest11)
        Me.Controls.Add(Me.ButTest10)
        Me.Controls.Add(Me.ButTest9)
        Me.Controls.Add(Me.ButTest8)
        Me.Controls.Add(Me.ButTest7)
        Me.Controls.Add(Me.ButTest6)
        Me.Controls.Add(Me.ButTest5)
        Me.Controls.Add(Me.ButTest4)
        Me.Controls.Add(Me.ButTest3)
        Me.Controls.Add(Me.ButTest2)
        Me.Controls.Add(Me.ButTest1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "afrmV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "afrmTest"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButTest15 As System.Windows.Forms.Button
    Friend WithEvents ButTest14 As System.Windows.Forms.Button
    Friend WithEvents ButTest13 As System.Windows.Forms.Button
    Friend WithEvents ButTest12 As System.Windows.Forms.Button
    Friend WithEvents ButTest11 As System.Windows.Forms.Button
    Friend WithEvents ButTest10 As System.Windows.Forms.Button
    Friend WithEvents ButTest9 As System.Windows.Forms.Button
    Friend WithEvents ButTest8 As System.Windows.Forms.Button
    Friend WithEvents ButTest7 As System.Windows.Forms.Button
    Friend WithEvents ButTest6 As System.Windows.Forms.Button
    Friend WithEvents ButTest5 As System.Windows.Forms.Button
    Friend WithEvents ButTest4 As System.Windows.Forms.Button
    Friend WithEvents ButTest3 As System.Windows.Forms.Button
    Friend WithEvents ButTest2 As System.Windows.Forms.Button
    Friend WithEvents ButTest1 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
