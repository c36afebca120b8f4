<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarcodeSEL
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
        Me.lbl_B39_9 = New System.Windows.Forms.Label()
        Me.lbl_B39_10 = New System.Windows.Forms.Label()
        Me.lbl_B39_11 = New System.Windows.Forms.Label()
        Me.lbl_B39_12 = New System.Windows.Forms.Label()
        Me.ComboPrn = New System.Windows.Forms.ComboBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        '
        'lbl_B39_9
        '
        Me.lbl_B39_9.BackColor = System.Drawing.Color.White
        Me.lbl_B39_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39_9.Location = New System.Drawing.Point(35, 9)
        Me.lbl_B39_9.Name = "lbl_B39_9"
        Me.lbl_B39_9.Size = New System.Drawing.Size(261, 68)
        Me.lbl_B39_9.TabIndex = 134
        Me.lbl_B39_9.Text = "01234--56789--"
        Me.lbl_B39_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39_9.UseCompatibleTextRendering = True
        '
        'lbl_B39_10
        '
        Me.lbl_B39_10.BackColor = System.Drawing.Color.White
        Me.lbl_B39_10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39_10.Location = New System.Drawing.Point(35, 94)
        Me.lbl_B39_10.Name = "lbl_B39_10"
        Me.lbl_B39_10.Size = New System.Drawing.Size(261, 68)
        Me.lbl_B39_10.TabIndex = 135
        Me.lbl_B39_10.Text = "01234--56789--"
        Me.lbl_B39_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39_10.UseCompatibleTextRendering = True
        '
        'lbl_B39_11
        '
        Me.lbl_B39_11.BackColor = System.Drawing.Color.White
        Me.lbl_B39_11.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39_11.Location = New System.Drawing.Point(35, 174)
        Me.lbl_B39_11.Name = "lbl_B39_11"
        Me.lbl_B39_11.Size = New System.Drawing.Size(261, 68)
        Me.lbl_B39_11.TabIndex = 136
        Me.lbl_B39_11.Text = "01234--56789--"
        Me.lbl_B39_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39_11.UseCompatibleTextRendering = True
        '
        'lbl_B39_12
        '
        Me.lbl_B39_12.BackColor = System.Drawing.Color.White
        Me.lbl_B39_12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39_12.Location = New System.Drawing.Point(35, 246)
        Me.lbl_B39_12.Name = "lbl_B39_12"
        Me.lbl_B39_12.Size = New System.Drawing.Size(261, 68)
        Me.lbl_B39_12.TabIndex = 137
        Me.lbl_B39_12.Text = "01234--56789--"
        Me.lbl_B39_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39_12.UseCompatibleTextRendering = True
        '
        'ComboPrn
        '
        Me.ComboPrn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrn.FormattingEnabled = True
        Me.ComboPrn.Location = New System.Drawing.Point(35, 327)
        Me.ComboPrn.Name = "ComboPrn"
        Me.ComboPrn.Size = New System.Drawing.Size(261, 24)
        Me.ComboPrn.TabIndex = 242
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 243
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(12, 112)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton2.TabIndex = 244
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(12, 174)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton3.TabIndex = 245
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(12, 234)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton4.TabIndex = 246
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'frmBarcodeSEL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 363)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.ComboPrn)
        Me.Controls.Add(Me.lbl_B39_12)
        Me.Controls.Add(Me.lbl_B39_11)
        Me.Controls.Add(Me.lbl_B39_10)
        Me.Controls.Add(Me.lbl_B39_9)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBarcodeSEL"
        Me.Text = "條碼條件"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_B39_9 As Label
    Friend WithEvents lbl_B39_10 As Label
    Friend WithEvents lbl_B39_11 As Label
    Friend WithEvents lbl_B39_12 As Label
    Friend WithEvents ComboPrn As ComboBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
