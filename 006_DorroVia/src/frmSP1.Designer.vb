<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSP1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAcc = New System.Windows.Forms.Label()
        Me.cmdSP2 = New System.Windows.Forms.Button()
        Me.cmdSP3 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblAcc.Location = New System.Drawing.Point(12, 12) : Me.lblAcc.Size = New System.Drawing.Size(150, 24)
        Me.lblAcc.Name = "lblAcc"
        Me.Controls.Add(Me.lblAcc)
        Me.cmdSP2.Location = New System.Drawing.Point(168, 12) : Me.cmdSP2.Size = New System.Drawing.Size(150, 24)
        Me.cmdSP2.Name = "cmdSP2" : Me.cmdSP2.Text = "商品建立"
        Me.Controls.Add(Me.cmdSP2)
        Me.cmdSP3.Location = New System.Drawing.Point(324, 12) : Me.cmdSP3.Size = New System.Drawing.Size(150, 24)
        Me.cmdSP3.Name = "cmdSP3" : Me.cmdSP3.Text = "商品建立(多規格)"
        Me.Controls.Add(Me.cmdSP3)
        Me.cmdClose.Location = New System.Drawing.Point(12, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 120)
        Me.Name = "frmSP1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品建立"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblAcc As System.Windows.Forms.Label
    Friend WithEvents cmdSP2 As System.Windows.Forms.Button
    Friend WithEvents cmdSP3 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
