<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgShow
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.LabelErrmsg = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "系統ID"
        Me.Controls.Add(Me.Label1)
        Me.TxtA01.Location = New System.Drawing.Point(168, 12) : Me.TxtA01.Size = New System.Drawing.Size(150, 24)
        Me.TxtA01.Name = "TxtA01"
        Me.Controls.Add(Me.TxtA01)
        Me.LabelErrmsg.Location = New System.Drawing.Point(12, 76) : Me.LabelErrmsg.Size = New System.Drawing.Size(456, 24) : Me.LabelErrmsg.MaximumSize = New System.Drawing.Size(456, 0)
        Me.LabelErrmsg.Name = "LabelErrmsg"
        Me.Controls.Add(Me.LabelErrmsg)
        Me.cmdClose.Location = New System.Drawing.Point(12, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 220)
        Me.Name = "frmMsgShow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "訊息"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents LabelErrmsg As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
