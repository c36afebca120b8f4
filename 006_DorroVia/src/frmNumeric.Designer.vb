<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNumeric
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelMsg = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.B7 = New System.Windows.Forms.Button()
        Me.B8 = New System.Windows.Forms.Button()
        Me.B9 = New System.Windows.Forms.Button()
        Me.B4 = New System.Windows.Forms.Button()
        Me.B5 = New System.Windows.Forms.Button()
        Me.B6 = New System.Windows.Forms.Button()
        Me.B1 = New System.Windows.Forms.Button()
        Me.B2 = New System.Windows.Forms.Button()
        Me.B3 = New System.Windows.Forms.Button()
        Me.B0 = New System.Windows.Forms.Button()
        Me.BDot = New System.Windows.Forms.Button()
        Me.BMinus = New System.Windows.Forms.Button()
        Me.BClear = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LabelMsg.Location = New System.Drawing.Point(12, 12) : Me.LabelMsg.Size = New System.Drawing.Size(150, 24)
        Me.LabelMsg.Name = "LabelMsg"
        Me.Controls.Add(Me.LabelMsg)
        Me.TextBox1.Location = New System.Drawing.Point(168, 12) : Me.TextBox1.Size = New System.Drawing.Size(150, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.Controls.Add(Me.TextBox1)
        Me.B7.Location = New System.Drawing.Point(12, 42) : Me.B7.Size = New System.Drawing.Size(150, 24)
        Me.B7.Name = "B7" : Me.B7.Text = "7"
        Me.Controls.Add(Me.B7)
        Me.B8.Location = New System.Drawing.Point(168, 42) : Me.B8.Size = New System.Drawing.Size(150, 24)
        Me.B8.Name = "B8" : Me.B8.Text = "8"
        Me.Controls.Add(Me.B8)
        Me.B9.Location = New System.Drawing.Point(12, 72) : Me.B9.Size = New System.Drawing.Size(150, 24)
        Me.B9.Name = "B9" : Me.B9.Text = "9"
        Me.Controls.Add(Me.B9)
        Me.B4.Location = New System.Drawing.Point(168, 72) : Me.B4.Size = New System.Drawing.Size(150, 24)
        Me.B4.Name = "B4" : Me.B4.Text = "4"
        Me.Controls.Add(Me.B4)
        Me.B5.Location = New System.Drawing.Point(12, 102) : Me.B5.Size = New System.Drawing.Size(150, 24)
        Me.B5.Name = "B5" : Me.B5.Text = "5"
        Me.Controls.Add(Me.B5)
        Me.B6.Location = New System.Drawing.Point(168, 102) : Me.B6.Size = New System.Drawing.Size(150, 24)
        Me.B6.Name = "B6" : Me.B6.Text = "6"
        Me.Controls.Add(Me.B6)
        Me.B1.Location = New System.Drawing.Point(12, 132) : Me.B1.Size = New System.Drawing.Size(150, 24)
        Me.B1.Name = "B1" : Me.B1.Text = "1"
        Me.Controls.Add(Me.B1)
        Me.B2.Location = New System.Drawing.Point(168, 132) : Me.B2.Size = New System.Drawing.Size(150, 24)
        Me.B2.Name = "B2" : Me.B2.Text = "2"
        Me.Controls.Add(Me.B2)
        Me.B3.Location = New System.Drawing.Point(12, 162) : Me.B3.Size = New System.Drawing.Size(150, 24)
        Me.B3.Name = "B3" : Me.B3.Text = "3"
        Me.Controls.Add(Me.B3)
        Me.B0.Location = New System.Drawing.Point(168, 162) : Me.B0.Size = New System.Drawing.Size(150, 24)
        Me.B0.Name = "B0" : Me.B0.Text = "0"
        Me.Controls.Add(Me.B0)
        Me.BDot.Location = New System.Drawing.Point(12, 192) : Me.BDot.Size = New System.Drawing.Size(150, 24)
        Me.BDot.Name = "BDot" : Me.BDot.Text = "."
        Me.Controls.Add(Me.BDot)
        Me.BMinus.Location = New System.Drawing.Point(168, 192) : Me.BMinus.Size = New System.Drawing.Size(150, 24)
        Me.BMinus.Name = "BMinus" : Me.BMinus.Text = "-"
        Me.Controls.Add(Me.BMinus)
        Me.BClear.Location = New System.Drawing.Point(12, 222) : Me.BClear.Size = New System.Drawing.Size(150, 24)
        Me.BClear.Name = "BClear" : Me.BClear.Text = "C"
        Me.Controls.Add(Me.BClear)
        Me.cmdOK.Location = New System.Drawing.Point(168, 222) : Me.cmdOK.Size = New System.Drawing.Size(150, 24)
        Me.cmdOK.Name = "cmdOK" : Me.cmdOK.Text = "確定"
        Me.Controls.Add(Me.cmdOK)
        Me.cmdClose.Location = New System.Drawing.Point(12, 252) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "取消"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(330, 300)
        Me.Name = "frmNumeric"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "數字輸入"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents B7 As System.Windows.Forms.Button
    Friend WithEvents B8 As System.Windows.Forms.Button
    Friend WithEvents B9 As System.Windows.Forms.Button
    Friend WithEvents B4 As System.Windows.Forms.Button
    Friend WithEvents B5 As System.Windows.Forms.Button
    Friend WithEvents B6 As System.Windows.Forms.Button
    Friend WithEvents B1 As System.Windows.Forms.Button
    Friend WithEvents B2 As System.Windows.Forms.Button
    Friend WithEvents B3 As System.Windows.Forms.Button
    Friend WithEvents B0 As System.Windows.Forms.Button
    Friend WithEvents BDot As System.Windows.Forms.Button
    Friend WithEvents BMinus As System.Windows.Forms.Button
    Friend WithEvents BClear As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
