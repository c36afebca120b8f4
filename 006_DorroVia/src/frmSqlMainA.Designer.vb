<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSqlMainA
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
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.txtTit = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.LinkLabel_PIN = New System.Windows.Forms.LinkLabel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ButtonHnad = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PanelS2.SuspendLayout()
        Me.PanelS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonClose.FlatAppearance.BorderSize = 0
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.Color.Black
        Me.ButtonClose.Location = New System.Drawing.Point(861, 20)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(130, 60)
        Me.ButtonClose.TabIndex = 266
        Me.ButtonClose.Tag = ""
        Me.ButtonClose.Text = "關閉"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(16, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(167, 60)
        Me.Button2.TabIndex = 272
        Me.Button2.Tag = ""
        Me.Button2.Text = "支付費用"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(202, 13)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(167, 60)
        Me.Button5.TabIndex = 357
        Me.Button5.Tag = ""
        Me.Button5.Text = "取得付費客制功能"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'ButtonS2
        '
        Me.ButtonS2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS2.AutoSize = True
        Me.ButtonS2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS2.ForeColor = System.Drawing.Color.Black
        Me.ButtonS2.Location = New System.Drawing.Point(21, 142)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS2.TabIndex = 422
        Me.ButtonS2.TabStop = True
        Me.ButtonS2.Text = "支付費用"
        Me.ButtonS2.UseVisualStyleBackColor = False
        '
        'ButtonS1
        '
        Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS1.AutoSize = True
        Me.ButtonS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS1.ForeColor = System.Drawing.Color.Black
        Me.ButtonS1.Location = New System.Drawing.Point(20, 22)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS1.TabIndex = 420
        Me.ButtonS1.TabStop = True
        Me.ButtonS1.Text = "資料安全"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Controls.Add(Me.txtTit)
        Me.PanelS2.Controls.Add(Me.Label19)
        Me.PanelS2.Controls.Add(Me.Button2)
        Me.PanelS2.Controls.Add(Me.Button5)
        Me.PanelS2.Location = New System.Drawing.Point(21, 177)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(981, 131)
        Me.PanelS2.TabIndex = 418
        '
        'txtTit
        '
        Me.txtTit.Location = New System.Drawing.Point(766, 24)
        Me.txtTit.Name = "txtTit"
        Me.txtTit.Size = New System.Drawing.Size(204, 22)
        Me.txtTit.TabIndex = 955
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(640, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 19)
        Me.Label19.TabIndex = 954
        Me.Label19.Text = "電腦系統ID："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(202, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(167, 60)
        Me.Button3.TabIndex = 424
        Me.Button3.Tag = ""
        Me.Button3.Text = "還原資料"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(16, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 60)
        Me.Button1.TabIndex = 358
        Me.Button1.Tag = ""
        Me.Button1.Text = "備份資料"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.LinkLabel_PIN)
        Me.PanelS1.Controls.Add(Me.Button4)
        Me.PanelS1.Controls.Add(Me.ButtonHnad)
        Me.PanelS1.Controls.Add(Me.Button1)
        Me.PanelS1.Controls.Add(Me.Button3)
        Me.PanelS1.Location = New System.Drawing.Point(21, 54)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(970, 82)
        Me.PanelS1.TabIndex = 417
        '
        'LinkLabel_PIN
        '
        Me.LinkLabel_PIN.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_PIN.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_PIN.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel_PIN.Location = New System.Drawing.Point(850, 54)
        Me.LinkLabel_PIN.Name = "LinkLabel_PIN"
        Me.LinkLabel_PIN.Size = New System.Drawing.Size(117, 21)
        Me.LinkLabel_PIN.TabIndex = 956
        Me.LinkLabel_PIN.TabStop = True
        Me.LinkLabel_PIN.Text = "評價連結"
        Me.LinkLabel_PIN.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LinkLabel_PIN.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(577, 15)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(167, 60)
        Me.Button4.TabIndex = 426
        Me.Button4.Tag = ""
        Me.Button4.Text = "手動更新"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ButtonHnad
        '
        Me.ButtonHnad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonHnad.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonHnad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonHnad.FlatAppearance.BorderSize = 0
        Me.ButtonHnad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHnad.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHnad.ForeColor = System.Drawing.Color.Black
        Me.ButtonHnad.Location = New System.Drawing.Point(387, 15)
        Me.ButtonHnad.Name = "ButtonHnad"
        Me.ButtonHnad.Size = New System.Drawing.Size(167, 60)
        Me.ButtonHnad.TabIndex = 425
        Me.ButtonHnad.Tag = ""
        Me.ButtonHnad.Text = "資料加速器"
        Me.ButtonHnad.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(18, 693)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(67, 21)
        Me.LinkLabel1.TabIndex = 631
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "呼叫AD"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSqlMainA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.PanelS2)
        Me.Controls.Add(Me.PanelS1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSqlMainA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "管理"
        Me.PanelS2.ResumeLayout(False)
        Me.PanelS2.PerformLayout()
        Me.PanelS1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ButtonHnad As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtTit As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel_PIN As System.Windows.Forms.LinkLabel
End Class
