<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemMarked
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.Txt廠商代碼 = New System.Windows.Forms.TextBox()
        Me.Txt製造日期 = New System.Windows.Forms.TextBox()
        Me.Txt原產地 = New System.Windows.Forms.TextBox()
        Me.Txt成分 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtA01.Location = New System.Drawing.Point(100, 12) : Me.TxtA01.Size = New System.Drawing.Size(150, 24) : Me.TxtA01.ReadOnly = True
        Me.TxtA01.Name = "TxtA01"
        Me.TxtC01.Location = New System.Drawing.Point(256, 12) : Me.TxtC01.Size = New System.Drawing.Size(370, 24) : Me.TxtC01.ReadOnly = True
        Me.TxtC01.Name = "TxtC01"
        Me.Txt廠商代碼.Location = New System.Drawing.Point(100, 42) : Me.Txt廠商代碼.Size = New System.Drawing.Size(150, 24) : Me.Txt廠商代碼.Name = "Txt廠商代碼"
        Me.Txt製造日期.Location = New System.Drawing.Point(100, 72) : Me.Txt製造日期.Size = New System.Drawing.Size(150, 24) : Me.Txt製造日期.Name = "Txt製造日期"
        Me.Txt原產地.Location = New System.Drawing.Point(100, 102) : Me.Txt原產地.Size = New System.Drawing.Size(526, 24) : Me.Txt原產地.Name = "Txt原產地"
        Me.Txt成分.Location = New System.Drawing.Point(100, 132) : Me.Txt成分.Size = New System.Drawing.Size(526, 240) : Me.Txt成分.Name = "Txt成分" : Me.Txt成分.Multiline = True
        Me.ButtonOK.Location = New System.Drawing.Point(516, 384) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ButtonPrint.Location = New System.Drawing.Point(400, 384) : Me.ButtonPrint.Size = New System.Drawing.Size(110, 24)
        Me.ButtonPrint.Name = "ButtonPrint" : Me.ButtonPrint.Text = "條碼列印"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Dim y As Integer = 12
        For Each t As String In {"商品", "廠商代碼", "製造日期", "原產地", "成分"}
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = t, .Location = New System.Drawing.Point(12, y + 3), .AutoSize = True})
            y += 30
        Next
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtA01, Me.TxtC01, Me.Txt廠商代碼, Me.Txt製造日期, Me.Txt原產地, Me.Txt成分, Me.ButtonOK, Me.ButtonPrint})
        Me.Name = "frmItemMarked"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品標示"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents Txt廠商代碼 As System.Windows.Forms.TextBox
    Friend WithEvents Txt製造日期 As System.Windows.Forms.TextBox
    Friend WithEvents Txt原產地 As System.Windows.Forms.TextBox
    Friend WithEvents Txt成分 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
End Class
