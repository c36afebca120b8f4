<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDSInvoiceInput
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblMonth = New System.Windows.Forms.Label
        Me.ComboInvoName = New System.Windows.Forms.ComboBox
        Me.LinkAdd = New System.Windows.Forms.LinkLabel
        Me.CheckBox_ONE = New System.Windows.Forms.CheckBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(178, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 40)
        Me.Button1.TabIndex = 388
        Me.Button1.Text = "確認"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(235, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 40)
        Me.Button2.TabIndex = 387
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblMonth
        '
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.ForeColor = System.Drawing.Color.Black
        Me.lblMonth.Location = New System.Drawing.Point(11, 6)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(275, 24)
        Me.lblMonth.TabIndex = 404
        Me.lblMonth.Text = "將發票明細改為一筆，請選擇名稱"
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboInvoName
        '
        Me.ComboInvoName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboInvoName.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboInvoName.FormattingEnabled = True
        Me.ComboInvoName.Location = New System.Drawing.Point(12, 36)
        Me.ComboInvoName.Name = "ComboInvoName"
        Me.ComboInvoName.Size = New System.Drawing.Size(157, 24)
        Me.ComboInvoName.TabIndex = 403
        '
        'LinkAdd
        '
        Me.LinkAdd.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkAdd.AutoSize = True
        Me.LinkAdd.BackColor = System.Drawing.Color.Transparent
        Me.LinkAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAdd.ForeColor = System.Drawing.Color.Black
        Me.LinkAdd.LinkColor = System.Drawing.Color.Navy
        Me.LinkAdd.Location = New System.Drawing.Point(12, 72)
        Me.LinkAdd.Name = "LinkAdd"
        Me.LinkAdd.Size = New System.Drawing.Size(136, 16)
        Me.LinkAdd.TabIndex = 609
        Me.LinkAdd.TabStop = True
        Me.LinkAdd.Text = "設定其他發票明細"
        '
        'CheckBox_ONE
        '
        Me.CheckBox_ONE.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_ONE.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_ONE.Location = New System.Drawing.Point(178, 80)
        Me.CheckBox_ONE.Name = "CheckBox_ONE"
        Me.CheckBox_ONE.Size = New System.Drawing.Size(109, 20)
        Me.CheckBox_ONE.TabIndex = 610
        Me.CheckBox_ONE.Text = "僅開立一張"
        Me.CheckBox_ONE.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(145, 102)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(145, 24)
        Me.ComboBox1.TabIndex = 611
        '
        'frmDSInvoiceInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 129)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.CheckBox_ONE)
        Me.Controls.Add(Me.LinkAdd)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.ComboInvoName)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDSInvoiceInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "更改明細/彙開發票"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents ComboInvoName As System.Windows.Forms.ComboBox
    Friend WithEvents LinkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox_ONE As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
