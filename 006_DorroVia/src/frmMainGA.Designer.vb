<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainGA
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
        Me.cmdAP = New System.Windows.Forms.Button()
        Me.cmd_1095 = New System.Windows.Forms.Button()
        Me.cmd_1096 = New System.Windows.Forms.Button()
        Me.cmd_1097 = New System.Windows.Forms.Button()
        Me.CmdBut = New System.Windows.Forms.Button()
        Me.PictureBoxGD1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.panSet = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboC914 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboC912 = New System.Windows.Forms.ComboBox()
        Me.ComboC911 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC913 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.ComboC915 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.panSet.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAP
        '
        Me.cmdAP.BackColor = System.Drawing.Color.Transparent
        Me.cmdAP.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdAP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAP.FlatAppearance.BorderSize = 0
        Me.cmdAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAP.ForeColor = System.Drawing.Color.Black
        Me.cmdAP.Location = New System.Drawing.Point(97, 314)
        Me.cmdAP.Name = "cmdAP"
        Me.cmdAP.Size = New System.Drawing.Size(148, 54)
        Me.cmdAP.TabIndex = 433
        Me.cmdAP.Tag = ""
        Me.cmdAP.Text = "其他收入"
        Me.cmdAP.UseVisualStyleBackColor = False
        '
        'cmd_1095
        '
        Me.cmd_1095.BackColor = System.Drawing.Color.Transparent
        Me.cmd_1095.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmd_1095.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_1095.FlatAppearance.BorderSize = 0
        Me.cmd_1095.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_1095.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_1095.ForeColor = System.Drawing.Color.Black
        Me.cmd_1095.Location = New System.Drawing.Point(97, 71)
        Me.cmd_1095.Name = "cmd_1095"
        Me.cmd_1095.Size = New System.Drawing.Size(148, 54)
        Me.cmd_1095.TabIndex = 434
        Me.cmd_1095.Tag = ""
        Me.cmd_1095.Text = "申購單"
        Me.cmd_1095.UseVisualStyleBackColor = False
        '
        'cmd_1096
        '
        Me.cmd_1096.BackColor = System.Drawing.Color.Transparent
        Me.cmd_1096.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmd_1096.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_1096.FlatAppearance.BorderSize = 0
        Me.cmd_1096.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_1096.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_1096.ForeColor = System.Drawing.Color.Black
        Me.cmd_1096.Location = New System.Drawing.Point(97, 188)
        Me.cmd_1096.Name = "cmd_1096"
        Me.cmd_1096.Size = New System.Drawing.Size(148, 54)
        Me.cmd_1096.TabIndex = 435
        Me.cmd_1096.Tag = ""
        Me.cmd_1096.Text = "其他支出"
        Me.cmd_1096.UseVisualStyleBackColor = False
        '
        'cmd_1097
        '
        Me.cmd_1097.BackColor = System.Drawing.Color.Transparent
        Me.cmd_1097.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmd_1097.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_1097.FlatAppearance.BorderSize = 0
        Me.cmd_1097.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_1097.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_1097.ForeColor = System.Drawing.Color.Black
        Me.cmd_1097.Location = New System.Drawing.Point(313, 188)
        Me.cmd_1097.Name = "cmd_1097"
        Me.cmd_1097.Size = New System.Drawing.Size(148, 54)
        Me.cmd_1097.TabIndex = 436
        Me.cmd_1097.Tag = ""
        Me.cmd_1097.Text = "零用金支出"
        Me.cmd_1097.UseVisualStyleBackColor = False
        '
        'CmdBut
        '
        Me.CmdBut.BackColor = System.Drawing.Color.Transparent
        Me.CmdBut.BackgroundImage = My.Resources.Resources.gray_icon
        Me.CmdBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdBut.FlatAppearance.BorderSize = 0
        Me.CmdBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdBut.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBut.ForeColor = System.Drawing.Color.Black
        Me.CmdBut.Location = New System.Drawing.Point(427, 71)
        Me.CmdBut.Name = "CmdBut"
        Me.CmdBut.Size = New System.Drawing.Size(123, 54)
        Me.CmdBut.TabIndex = 917
        Me.CmdBut.Tag = ""
        Me.CmdBut.Text = "關閉"
        Me.CmdBut.UseVisualStyleBackColor = False
        '
        'PictureBoxGD1
        '
        Me.PictureBoxGD1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGD1.ErrorImage = Nothing
        Me.PictureBoxGD1.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBoxGD1.Location = New System.Drawing.Point(159, 150)
        Me.PictureBoxGD1.Name = "PictureBoxGD1"
        Me.PictureBoxGD1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBoxGD1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGD1.TabIndex = 918
        Me.PictureBoxGD1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBox1.Location = New System.Drawing.Point(374, 150)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 919
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(94, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 24)
        Me.Label1.TabIndex = 921
        Me.Label1.Text = "(非現金類營業費用、雜項支出)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(12, 381)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(538, 42)
        Me.Label2.TabIndex = 922
        Me.Label2.Text = "(非現金類營業費用、雜項支出)"
        Me.Label2.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(562, 48)
        Me.MenuStrip1.TabIndex = 923
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(71, 41)
        Me.ToolStripLabel1.Text = "EZTOOL"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(53, 44)
        Me.ToolStripMenuItem1.Text = "設定"
        '
        'panSet
        '
        Me.panSet.BackgroundImage = My.Resources.Resources.bg1
        Me.panSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panSet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSet.Controls.Add(Me.ComboC915)
        Me.panSet.Controls.Add(Me.Label3)
        Me.panSet.Controls.Add(Me.LinkLabel1)
        Me.panSet.Controls.Add(Me.ComboC914)
        Me.panSet.Controls.Add(Me.Label6)
        Me.panSet.Controls.Add(Me.GroupBox3)
        Me.panSet.Controls.Add(Me.ComboC913)
        Me.panSet.Controls.Add(Me.Label8)
        Me.panSet.Controls.Add(Me.btnOut2)
        Me.panSet.Controls.Add(Me.Button10)
        Me.panSet.Location = New System.Drawing.Point(264, 381)
        Me.panSet.Name = "panSet"
        Me.panSet.Size = New System.Drawing.Size(407, 275)
        Me.panSet.TabIndex = 936
        Me.panSet.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(297, 8)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel1.TabIndex = 627
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "教學"
        Me.LinkLabel1.Visible = False
        '
        'ComboC914
        '
        Me.ComboC914.FormattingEnabled = True
        Me.ComboC914.Location = New System.Drawing.Point(175, 157)
        Me.ComboC914.Name = "ComboC914"
        Me.ComboC914.Size = New System.Drawing.Size(180, 24)
        Me.ComboC914.TabIndex = 625
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 24)
        Me.Label6.TabIndex = 624
        Me.Label6.Text = "其他收入品項金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ComboC912)
        Me.GroupBox3.Controls.Add(Me.ComboC911)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(349, 93)
        Me.GroupBox3.TabIndex = 623
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "其他支出"
        '
        'ComboC912
        '
        Me.ComboC912.FormattingEnabled = True
        Me.ComboC912.Location = New System.Drawing.Point(160, 54)
        Me.ComboC912.Name = "ComboC912"
        Me.ComboC912.Size = New System.Drawing.Size(183, 24)
        Me.ComboC912.TabIndex = 621
        '
        'ComboC911
        '
        Me.ComboC911.FormattingEnabled = True
        Me.ComboC911.Location = New System.Drawing.Point(160, 24)
        Me.ComboC911.Name = "ComboC911"
        Me.ComboC911.Size = New System.Drawing.Size(183, 24)
        Me.ComboC911.TabIndex = 618
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 24)
        Me.Label4.TabIndex = 620
        Me.Label4.Text = "其他支出品項金額"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 24)
        Me.Label5.TabIndex = 418
        Me.Label5.Text = "其他支出廠商"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC913
        '
        Me.ComboC913.FormattingEnabled = True
        Me.ComboC913.Location = New System.Drawing.Point(175, 127)
        Me.ComboC913.Name = "ComboC913"
        Me.ComboC913.Size = New System.Drawing.Size(180, 24)
        Me.ComboC913.TabIndex = 619
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(16, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(159, 24)
        Me.Label8.TabIndex = 416
        Me.Label8.Text = "其他收入顧客"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.btnOut2.Location = New System.Drawing.Point(263, 232)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(92, 38)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "確認"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(367, 2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(31, 36)
        Me.Button10.TabIndex = 354
        Me.Button10.Text = "X"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'ComboC915
        '
        Me.ComboC915.FormattingEnabled = True
        Me.ComboC915.Location = New System.Drawing.Point(175, 202)
        Me.ComboC915.Name = "ComboC915"
        Me.ComboC915.Size = New System.Drawing.Size(180, 24)
        Me.ComboC915.TabIndex = 629
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 24)
        Me.Label3.TabIndex = 628
        Me.Label3.Text = "零用金品項金額"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMainGA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(562, 443)
        Me.Controls.Add(Me.panSet)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBoxGD1)
        Me.Controls.Add(Me.CmdBut)
        Me.Controls.Add(Me.cmd_1097)
        Me.Controls.Add(Me.cmd_1096)
        Me.Controls.Add(Me.cmd_1095)
        Me.Controls.Add(Me.cmdAP)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainGA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "其他收支"
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panSet.ResumeLayout(False)
        Me.panSet.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAP As System.Windows.Forms.Button
    Friend WithEvents cmd_1095 As System.Windows.Forms.Button
    Friend WithEvents cmd_1096 As System.Windows.Forms.Button
    Friend WithEvents cmd_1097 As System.Windows.Forms.Button
    Friend WithEvents CmdBut As System.Windows.Forms.Button
    Friend WithEvents PictureBoxGD1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panSet As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC914 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboC912 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC911 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboC913 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnOut2 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ComboC915 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
