<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCardSet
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboC305 = New System.Windows.Forms.ComboBox()
        Me.LabelC233 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ComboTYPE = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBoxGD1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.BackgroundWorkerBKCk = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LinkLabelINV = New System.Windows.Forms.LinkLabel()
        Me.panKey = New System.Windows.Forms.Panel()
        Me.TxtC44 = New System.Windows.Forms.TextBox()
        Me.btnClosePan = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC314 = New System.Windows.Forms.ComboBox()
        Me.ComboC315 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboC322 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(87, 59)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 30)
        Me.Button2.TabIndex = 438
        Me.Button2.Text = "測試"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ComboC305
        '
        Me.ComboC305.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC305.FormattingEnabled = True
        Me.ComboC305.Location = New System.Drawing.Point(83, 66)
        Me.ComboC305.Name = "ComboC305"
        Me.ComboC305.Size = New System.Drawing.Size(132, 24)
        Me.ComboC305.TabIndex = 435
        '
        'LabelC233
        '
        Me.LabelC233.BackColor = System.Drawing.Color.Transparent
        Me.LabelC233.ForeColor = System.Drawing.Color.Black
        Me.LabelC233.Location = New System.Drawing.Point(6, 31)
        Me.LabelC233.Name = "LabelC233"
        Me.LabelC233.Size = New System.Drawing.Size(77, 24)
        Me.LabelC233.TabIndex = 617
        Me.LabelC233.Text = "刷卡金額"
        Me.LabelC233.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(164, 7)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(63, 27)
        Me.LinkLabel2.TabIndex = 623
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "說明?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboTYPE
        '
        Me.ComboTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTYPE.FormattingEnabled = True
        Me.ComboTYPE.Location = New System.Drawing.Point(14, 48)
        Me.ComboTYPE.Name = "ComboTYPE"
        Me.ComboTYPE.Size = New System.Drawing.Size(155, 24)
        Me.ComboTYPE.TabIndex = 618
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(11, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 24)
        Me.Label2.TabIndex = 619
        Me.Label2.Text = "交易類型"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.PictureBoxGD1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ComboTYPE)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(301, 416)
        Me.GroupBox1.TabIndex = 625
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "測試刷卡機"
        '
        'PictureBoxGD1
        '
        Me.PictureBoxGD1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGD1.ErrorImage = Nothing
        Me.PictureBoxGD1.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBoxGD1.Location = New System.Drawing.Point(131, 256)
        Me.PictureBoxGD1.Name = "PictureBoxGD1"
        Me.PictureBoxGD1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBoxGD1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGD1.TabIndex = 628
        Me.PictureBoxGD1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 268)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(271, 144)
        Me.GroupBox3.TabIndex = 627
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "刷退"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(173, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 24)
        Me.Label4.TabIndex = 622
        Me.Label4.Text = "元"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(87, 59)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 30)
        Me.Button1.TabIndex = 438
        Me.Button1.Text = "測試"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(87, 31)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(83, 22)
        Me.TextBox1.TabIndex = 620
        Me.TextBox1.Text = "1"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 24)
        Me.Label6.TabIndex = 617
        Me.Label6.Text = "刷退金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.TxtC03)
        Me.GroupBox2.Controls.Add(Me.LabelC233)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(271, 164)
        Me.GroupBox2.TabIndex = 626
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "刷卡"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(91, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(177, 24)
        Me.Label10.TabIndex = 630
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.ActiveLinkColor = System.Drawing.Color.Red
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label5.LinkColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(6, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 20)
        Me.Label5.TabIndex = 629
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(173, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 24)
        Me.Label3.TabIndex = 622
        Me.Label3.Text = "元"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(87, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 24)
        Me.Label1.TabIndex = 621
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(87, 31)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(83, 22)
        Me.TxtC03.TabIndex = 620
        Me.TxtC03.Text = "1"
        Me.TxtC03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BackgroundWorkerBKCk
        '
        Me.BackgroundWorkerBKCk.WorkerReportsProgress = True
        Me.BackgroundWorkerBKCk.WorkerSupportsCancellation = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(233, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 41)
        Me.Button3.TabIndex = 626
        Me.Button3.Text = "關閉"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'LinkLabelINV
        '
        Me.LinkLabelINV.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelINV.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelINV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelINV.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelINV.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelINV.Location = New System.Drawing.Point(12, 14)
        Me.LinkLabelINV.Name = "LinkLabelINV"
        Me.LinkLabelINV.Size = New System.Drawing.Size(146, 20)
        Me.LinkLabelINV.TabIndex = 627
        Me.LinkLabelINV.TabStop = True
        Me.LinkLabelINV.Text = "申請信用卡刷卡機"
        '
        'panKey
        '
        Me.panKey.BackColor = System.Drawing.Color.Transparent
        Me.panKey.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.panKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panKey.Controls.Add(Me.TxtC44)
        Me.panKey.Controls.Add(Me.btnClosePan)
        Me.panKey.Controls.Add(Me.TextBox3)
        Me.panKey.Location = New System.Drawing.Point(316, 109)
        Me.panKey.Name = "panKey"
        Me.panKey.Size = New System.Drawing.Size(320, 306)
        Me.panKey.TabIndex = 628
        Me.panKey.Visible = False
        '
        'TxtC44
        '
        Me.TxtC44.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC44.Location = New System.Drawing.Point(6, 3)
        Me.TxtC44.Multiline = True
        Me.TxtC44.Name = "TxtC44"
        Me.TxtC44.Size = New System.Drawing.Size(307, 52)
        Me.TxtC44.TabIndex = 586
        '
        'btnClosePan
        '
        Me.btnClosePan.BackColor = System.Drawing.Color.Transparent
        Me.btnClosePan.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClosePan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClosePan.FlatAppearance.BorderSize = 0
        Me.btnClosePan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClosePan.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosePan.ForeColor = System.Drawing.Color.Black
        Me.btnClosePan.Location = New System.Drawing.Point(225, 263)
        Me.btnClosePan.Name = "btnClosePan"
        Me.btnClosePan.Size = New System.Drawing.Size(88, 36)
        Me.btnClosePan.TabIndex = 114
        Me.btnClosePan.Text = "關閉"
        Me.btnClosePan.UseVisualStyleBackColor = False
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(6, 61)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(307, 198)
        Me.TextBox3.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 24)
        Me.Label7.TabIndex = 629
        Me.Label7.Text = "申辦類型"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC314
        '
        Me.ComboC314.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC314.FormattingEnabled = True
        Me.ComboC314.Location = New System.Drawing.Point(83, 36)
        Me.ComboC314.Name = "ComboC314"
        Me.ComboC314.Size = New System.Drawing.Size(132, 24)
        Me.ComboC314.TabIndex = 630
        '
        'ComboC315
        '
        Me.ComboC315.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC315.FormattingEnabled = True
        Me.ComboC315.Location = New System.Drawing.Point(83, 96)
        Me.ComboC315.Name = "ComboC315"
        Me.ComboC315.Size = New System.Drawing.Size(227, 24)
        Me.ComboC315.TabIndex = 631
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(4, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 24)
        Me.Label8.TabIndex = 632
        Me.Label8.Text = "機型"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 24)
        Me.Label9.TabIndex = 633
        Me.Label9.Text = "卡機接孔"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(4, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 24)
        Me.Label11.TabIndex = 634
        Me.Label11.Text = "分期"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC322
        '
        Me.ComboC322.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC322.FormattingEnabled = True
        Me.ComboC322.Location = New System.Drawing.Point(83, 124)
        Me.ComboC322.Name = "ComboC322"
        Me.ComboC322.Size = New System.Drawing.Size(132, 24)
        Me.ComboC322.TabIndex = 635
        '
        'frmCCardSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(334, 577)
        Me.Controls.Add(Me.ComboC322)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboC314)
        Me.Controls.Add(Me.panKey)
        Me.Controls.Add(Me.LinkLabelINV)
        Me.Controls.Add(Me.ComboC315)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboC305)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCardSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "刷卡機設定"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panKey.ResumeLayout(False)
        Me.panKey.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboC305 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelC233 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxGD1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorkerBKCk As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabelINV As System.Windows.Forms.LinkLabel
    Friend WithEvents panKey As System.Windows.Forms.Panel
    Friend WithEvents btnClosePan As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC44 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboC314 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC315 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboC322 As System.Windows.Forms.ComboBox
End Class
