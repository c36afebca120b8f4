<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prnPointEditDiff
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
        Me.LinkC01L = New System.Windows.Forms.LinkLabel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.RbtnD = New System.Windows.Forms.RadioButton
        Me.RbtnT = New System.Windows.Forms.RadioButton
        Me.TL = New System.Windows.Forms.Label
        Me.TxtCardNo = New System.Windows.Forms.TextBox
        Me.TxtDay2 = New System.Windows.Forms.TextBox
        Me.TxtDay1 = New System.Windows.Forms.TextBox
        Me.ComboStore = New System.Windows.Forms.ComboBox
        Me.LabA02 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LinkC01L
        '
        Me.LinkC01L.BackColor = System.Drawing.Color.Transparent
        Me.LinkC01L.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LinkC01L.ForeColor = System.Drawing.Color.Black
        Me.LinkC01L.LinkColor = System.Drawing.Color.Navy
        Me.LinkC01L.Location = New System.Drawing.Point(13, 104)
        Me.LinkC01L.Name = "LinkC01L"
        Me.LinkC01L.Size = New System.Drawing.Size(82, 20)
        Me.LinkC01L.TabIndex = 456
        Me.LinkC01L.TabStop = True
        Me.LinkC01L.Text = "修改積點"
        Me.LinkC01L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Button2.Location = New System.Drawing.Point(213, 127)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 455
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
        Me.Button1.Location = New System.Drawing.Point(120, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 454
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'RbtnD
        '
        Me.RbtnD.BackColor = System.Drawing.Color.Transparent
        Me.RbtnD.Checked = True
        Me.RbtnD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RbtnD.Location = New System.Drawing.Point(120, 92)
        Me.RbtnD.Name = "RbtnD"
        Me.RbtnD.Size = New System.Drawing.Size(92, 31)
        Me.RbtnD.TabIndex = 453
        Me.RbtnD.TabStop = True
        Me.RbtnD.Text = "明細表"
        Me.RbtnD.UseVisualStyleBackColor = False
        '
        'RbtnT
        '
        Me.RbtnT.BackColor = System.Drawing.Color.Transparent
        Me.RbtnT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RbtnT.Location = New System.Drawing.Point(220, 92)
        Me.RbtnT.Name = "RbtnT"
        Me.RbtnT.Size = New System.Drawing.Size(92, 31)
        Me.RbtnT.TabIndex = 452
        Me.RbtnT.TabStop = True
        Me.RbtnT.Text = "統計表"
        Me.RbtnT.UseVisualStyleBackColor = False
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Navy
        Me.TL.Location = New System.Drawing.Point(210, 71)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(119, 21)
        Me.TL.TabIndex = 450
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCardNo
        '
        Me.TxtCardNo.Location = New System.Drawing.Point(120, 68)
        Me.TxtCardNo.Name = "TxtCardNo"
        Me.TxtCardNo.Size = New System.Drawing.Size(87, 22)
        Me.TxtCardNo.TabIndex = 449
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(120, 38)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(180, 22)
        Me.TxtDay2.TabIndex = 447
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(120, 9)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(180, 22)
        Me.TxtDay1.TabIndex = 445
        '
        'ComboStore
        '
        Me.ComboStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStore.FormattingEnabled = True
        Me.ComboStore.Location = New System.Drawing.Point(89, 179)
        Me.ComboStore.Name = "ComboStore"
        Me.ComboStore.Size = New System.Drawing.Size(180, 24)
        Me.ComboStore.TabIndex = 442
        '
        'LabA02
        '
        Me.LabA02.BackColor = System.Drawing.Color.Transparent
        Me.LabA02.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabA02.ForeColor = System.Drawing.Color.Black
        Me.LabA02.Location = New System.Drawing.Point(3, 179)
        Me.LabA02.Name = "LabA02"
        Me.LabA02.Size = New System.Drawing.Size(80, 24)
        Me.LabA02.TabIndex = 441
        Me.LabA02.Text = "店點代號"
        Me.LabA02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 127)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(306, 32)
        Me.ProgressBar1.TabIndex = 443
        Me.ProgressBar1.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(74, 135)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(47, 16)
        Me.LinkLabel1.TabIndex = 451
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        Me.LinkLabel1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 24)
        Me.Label1.TabIndex = 448
        Me.Label1.Text = "顧客代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 24)
        Me.Label2.TabIndex = 446
        Me.Label2.Text = "異動日期迄"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 24)
        Me.Label9.TabIndex = 444
        Me.Label9.Text = "異動日期起"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'prnPointEditDiff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(340, 178)
        Me.Controls.Add(Me.LinkC01L)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RbtnD)
        Me.Controls.Add(Me.RbtnT)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TxtCardNo)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ComboStore)
        Me.Controls.Add(Me.LabA02)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnPointEditDiff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "積點異動紀錄"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkC01L As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RbtnD As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnT As System.Windows.Forms.RadioButton
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents TxtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboStore As System.Windows.Forms.ComboBox
    Friend WithEvents LabA02 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
