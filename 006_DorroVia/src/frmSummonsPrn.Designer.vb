<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSummonsPrn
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
        Me.lblday = New System.Windows.Forms.Label
        Me.lblD = New System.Windows.Forms.Label
        Me.txtD2 = New System.Windows.Forms.TextBox
        Me.txtD1 = New System.Windows.Forms.TextBox
        Me.lblno = New System.Windows.Forms.Label
        Me.TxtNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboprnType = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'lblday
        '
        Me.lblday.BackColor = System.Drawing.Color.Transparent
        Me.lblday.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblday.ForeColor = System.Drawing.Color.Black
        Me.lblday.Location = New System.Drawing.Point(-16, 39)
        Me.lblday.Name = "lblday"
        Me.lblday.Size = New System.Drawing.Size(111, 24)
        Me.lblday.TabIndex = 471
        Me.lblday.Text = "日期"
        Me.lblday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.Color.Transparent
        Me.lblD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.ForeColor = System.Drawing.Color.Black
        Me.lblD.Location = New System.Drawing.Point(191, 40)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(18, 24)
        Me.lblD.TabIndex = 472
        Me.lblD.Text = "~"
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtD2
        '
        Me.txtD2.Location = New System.Drawing.Point(211, 41)
        Me.txtD2.Name = "txtD2"
        Me.txtD2.Size = New System.Drawing.Size(79, 22)
        Me.txtD2.TabIndex = 470
        '
        'txtD1
        '
        Me.txtD1.Location = New System.Drawing.Point(109, 41)
        Me.txtD1.Name = "txtD1"
        Me.txtD1.Size = New System.Drawing.Size(79, 22)
        Me.txtD1.TabIndex = 469
        '
        'lblno
        '
        Me.lblno.BackColor = System.Drawing.Color.Transparent
        Me.lblno.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblno.ForeColor = System.Drawing.Color.Black
        Me.lblno.Location = New System.Drawing.Point(-16, 39)
        Me.lblno.Name = "lblno"
        Me.lblno.Size = New System.Drawing.Size(111, 24)
        Me.lblno.TabIndex = 467
        Me.lblno.Text = "單號"
        Me.lblno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNo
        '
        Me.TxtNo.Location = New System.Drawing.Point(109, 41)
        Me.TxtNo.Name = "TxtNo"
        Me.TxtNo.Size = New System.Drawing.Size(180, 22)
        Me.TxtNo.TabIndex = 468
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(-15, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 24)
        Me.Label2.TabIndex = 466
        Me.Label2.Text = "列印方式"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboprnType
        '
        Me.ComboprnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboprnType.FormattingEnabled = True
        Me.ComboprnType.Location = New System.Drawing.Point(110, 11)
        Me.ComboprnType.Name = "ComboprnType"
        Me.ComboprnType.Size = New System.Drawing.Size(180, 24)
        Me.ComboprnType.TabIndex = 465
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(201, 108)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 464
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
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
        Me.Button1.Location = New System.Drawing.Point(108, 108)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 463
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(30, 108)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(260, 32)
        Me.ProgressBar1.TabIndex = 462
        Me.ProgressBar1.Visible = False
        '
        'frmSummonsPrn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(300, 148)
        Me.Controls.Add(Me.lblday)
        Me.Controls.Add(Me.lblD)
        Me.Controls.Add(Me.txtD2)
        Me.Controls.Add(Me.txtD1)
        Me.Controls.Add(Me.lblno)
        Me.Controls.Add(Me.TxtNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboprnType)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSummonsPrn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "傳票列印"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblday As System.Windows.Forms.Label
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents txtD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtD1 As System.Windows.Forms.TextBox
    Friend WithEvents lblno As System.Windows.Forms.Label
    Friend WithEvents TxtNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboprnType As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

End Class
