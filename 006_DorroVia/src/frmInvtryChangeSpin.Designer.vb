<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvtryChangeSpin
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
        Me.TL2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.ComboAPID = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.ComboItemType = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtC22R = New System.Windows.Forms.TextBox
        Me.TxtC22L = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.GroupBoxPOS2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBoxPOS2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TL2
        '
        Me.TL2.AutoSize = True
        Me.TL2.BackColor = System.Drawing.Color.DarkGray
        Me.TL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL2.Location = New System.Drawing.Point(48, 148)
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(19, 20)
        Me.TL2.TabIndex = 981
        Me.TL2.Text = "0"
        Me.TL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL2.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(74, 122)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 46)
        Me.Button1.TabIndex = 983
        Me.Button1.Text = "確定轉入"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(204, 122)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(124, 46)
        Me.Button5.TabIndex = 982
        Me.Button5.Text = "關閉"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'ComboAPID
        '
        Me.ComboAPID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAPID.FormattingEnabled = True
        Me.ComboAPID.Location = New System.Drawing.Point(162, 27)
        Me.ComboAPID.Name = "ComboAPID"
        Me.ComboAPID.Size = New System.Drawing.Size(166, 28)
        Me.ComboAPID.TabIndex = 984
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(16, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(140, 24)
        Me.Label43.TabIndex = 985
        Me.Label43.Text = "轉入的蝦皮商店"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboItemType
        '
        Me.ComboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboItemType.FormattingEnabled = True
        Me.ComboItemType.Location = New System.Drawing.Point(162, 58)
        Me.ComboItemType.Name = "ComboItemType"
        Me.ComboItemType.Size = New System.Drawing.Size(166, 28)
        Me.ComboItemType.TabIndex = 986
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(16, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 24)
        Me.Label7.TabIndex = 987
        Me.Label7.Text = "蝦皮商品狀態"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC22R
        '
        Me.TxtC22R.ForeColor = System.Drawing.Color.Black
        Me.TxtC22R.Location = New System.Drawing.Point(279, 90)
        Me.TxtC22R.Name = "TxtC22R"
        Me.TxtC22R.Size = New System.Drawing.Size(101, 29)
        Me.TxtC22R.TabIndex = 989
        '
        'TxtC22L
        '
        Me.TxtC22L.ForeColor = System.Drawing.Color.Black
        Me.TxtC22L.Location = New System.Drawing.Point(162, 90)
        Me.TxtC22L.Name = "TxtC22L"
        Me.TxtC22L.Size = New System.Drawing.Size(101, 29)
        Me.TxtC22L.TabIndex = 988
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(266, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 24)
        Me.Label3.TabIndex = 990
        Me.Label3.Text = "~"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(4, 93)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(152, 24)
        Me.LinkLabel2.TabIndex = 991
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "EzTooL商品建檔日期"
        '
        'GroupBoxPOS2
        '
        Me.GroupBoxPOS2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPOS2.Controls.Add(Me.Label43)
        Me.GroupBoxPOS2.Controls.Add(Me.LinkLabel2)
        Me.GroupBoxPOS2.Controls.Add(Me.TL2)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC22R)
        Me.GroupBoxPOS2.Controls.Add(Me.Button5)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC22L)
        Me.GroupBoxPOS2.Controls.Add(Me.Button1)
        Me.GroupBoxPOS2.Controls.Add(Me.Label3)
        Me.GroupBoxPOS2.Controls.Add(Me.ComboAPID)
        Me.GroupBoxPOS2.Controls.Add(Me.ComboItemType)
        Me.GroupBoxPOS2.Controls.Add(Me.Label7)
        Me.GroupBoxPOS2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBoxPOS2.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxPOS2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxPOS2.Name = "GroupBoxPOS2"
        Me.GroupBoxPOS2.Size = New System.Drawing.Size(406, 186)
        Me.GroupBoxPOS2.TabIndex = 992
        Me.GroupBoxPOS2.TabStop = False
        Me.GroupBoxPOS2.Text = "【方式1】從蝦皮轉入"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(12, 227)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(406, 171)
        Me.GroupBox1.TabIndex = 992
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "【方式2】自行輸入"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 82)
        Me.Label1.TabIndex = 992
        Me.Label1.Text = "點擊下方連結，您可以發現您剛導入的蝦皮商品都會列出，請自行輸入商品庫存量後，按左上方【轉庫存調整單】"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(15, 120)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(152, 24)
        Me.LinkLabel1.TabIndex = 992
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "自行建立期初庫存"
        '
        'frmInvtryChangeSpin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.ClientSize = New System.Drawing.Size(445, 428)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxPOS2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInvtryChangeSpin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "將蝦皮商店庫存轉入EzTooL當【起始庫存】"
        Me.GroupBoxPOS2.ResumeLayout(False)
        Me.GroupBoxPOS2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ComboAPID As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ComboItemType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtC22R As System.Windows.Forms.TextBox
    Friend WithEvents TxtC22L As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBoxPOS2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
