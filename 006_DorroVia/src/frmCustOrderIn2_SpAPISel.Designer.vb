<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustOrderIn2_SpAPISel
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
        Me.ComboC02 = New System.Windows.Forms.ComboBox()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.ComboC01 = New System.Windows.Forms.ComboBox()
        Me.LabC01 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ComboC02
        '
        Me.ComboC02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC02.FormattingEnabled = True
        Me.ComboC02.Location = New System.Drawing.Point(221, 23)
        Me.ComboC02.Name = "ComboC02"
        Me.ComboC02.Size = New System.Drawing.Size(115, 24)
        Me.ComboC02.TabIndex = 304
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(3, 23)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(212, 24)
        Me.LabC02.TabIndex = 303
        Me.LabC02.Text = "蝦皮店到店與OK，寄送地點"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC01
        '
        Me.ComboC01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC01.FormattingEnabled = True
        Me.ComboC01.Location = New System.Drawing.Point(250, 122)
        Me.ComboC01.Name = "ComboC01"
        Me.ComboC01.Size = New System.Drawing.Size(115, 24)
        Me.ComboC01.TabIndex = 306
        Me.ComboC01.Visible = False
        '
        'LabC01
        '
        Me.LabC01.BackColor = System.Drawing.Color.Transparent
        Me.LabC01.ForeColor = System.Drawing.Color.Black
        Me.LabC01.Location = New System.Drawing.Point(-5, 122)
        Me.LabC01.Name = "LabC01"
        Me.LabC01.Size = New System.Drawing.Size(249, 24)
        Me.LabC01.TabIndex = 305
        Me.LabC01.Text = "蝦皮訂單物流尚未啟動,是否啟動"
        Me.LabC01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC01.Visible = False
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
        Me.Button2.Location = New System.Drawing.Point(197, 62)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 445
        Me.Button2.Text = "取消"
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
        Me.Button1.Location = New System.Drawing.Point(104, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 444
        Me.Button1.Text = "執行"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmCustOrderIn2_SpAPISel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(364, 107)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboC01)
        Me.Controls.Add(Me.LabC01)
        Me.Controls.Add(Me.ComboC02)
        Me.Controls.Add(Me.LabC02)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustOrderIn2_SpAPISel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "蝦皮店到店與OK寄送選項"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboC02 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents ComboC01 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC01 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
