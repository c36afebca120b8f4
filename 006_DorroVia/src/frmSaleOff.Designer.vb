<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaleOff
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOff = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15) : Me.Label1.Size = New System.Drawing.Size(110, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "折扣(%)"
        Me.TxtOff.Location = New System.Drawing.Point(128, 12) : Me.TxtOff.Size = New System.Drawing.Size(110, 24)
        Me.TxtOff.Name = "TxtOff" : Me.TxtOff.Text = "100"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 48) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.cmdClose.Location = New System.Drawing.Point(128, 48) : Me.cmdClose.Size = New System.Drawing.Size(110, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.ClientSize = New System.Drawing.Size(252, 84)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtOff)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmSaleOff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "折扣"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOff As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
