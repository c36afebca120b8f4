<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDSInvBarCode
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
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.btnC48 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(0, -1)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(229, 42)
        Me.TxtIn.TabIndex = 146
        '
        'btnC48
        '
        Me.btnC48.BackColor = System.Drawing.Color.Transparent
        Me.btnC48.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnC48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC48.FlatAppearance.BorderSize = 0
        Me.btnC48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC48.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC48.ForeColor = System.Drawing.Color.Black
        Me.btnC48.Location = New System.Drawing.Point(230, -1)
        Me.btnC48.Name = "btnC48"
        Me.btnC48.Size = New System.Drawing.Size(102, 42)
        Me.btnC48.TabIndex = 460
        Me.btnC48.Text = "取消"
        Me.btnC48.UseVisualStyleBackColor = False
        '
        'frmDSInvBarCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 42)
        Me.Controls.Add(Me.btnC48)
        Me.Controls.Add(Me.TxtIn)
        Me.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDSInvBarCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請刷【手機載具】條碼"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents btnC48 As System.Windows.Forms.Button
End Class
