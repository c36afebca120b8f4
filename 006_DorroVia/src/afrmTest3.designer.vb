<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class afrmTest3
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
    Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
    Me.Button30 = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'WebBrowser1
    '
    Me.WebBrowser1.Location = New System.Drawing.Point(12, 12)
    Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
    Me.WebBrowser1.Name = "WebBrowser1"
    Me.WebBrowser1.Size = New System.Drawing.Size(881, 637)
    Me.WebBrowser1.TabIndex = 998
    '
    'Button30
    '
    Me.Button30.BackColor = System.Drawing.Color.Transparent
    Me.Button30.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
    Me.Button30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Button30.FlatAppearance.BorderSize = 0
    Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button30.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
    Me.Button30.Location = New System.Drawing.Point(899, 12)
    Me.Button30.Name = "Button30"
    Me.Button30.Size = New System.Drawing.Size(73, 57)
    Me.Button30.TabIndex = 999
    Me.Button30.Tag = ""
    Me.Button30.Text = "列印"
    Me.Button30.UseVisualStyleBackColor = False
    '
    'afrmTest3
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(984, 661)
    Me.Controls.Add(Me.Button30)
    Me.Controls.Add(Me.WebBrowser1)
    Me.Name = "afrmTest3"
    Me.Text = "afrmTest3"
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
  Friend WithEvents Button30 As System.Windows.Forms.Button
End Class
