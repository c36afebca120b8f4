<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemCh
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "原代碼", .Location = New System.Drawing.Point(12, 15), .AutoSize = True})
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "新代碼", .Location = New System.Drawing.Point(12, 45), .AutoSize = True})
        Me.TxtA01.Location = New System.Drawing.Point(80, 12) : Me.TxtA01.Size = New System.Drawing.Size(150, 24) : Me.TxtA01.ReadOnly = True
        Me.TxtA01.Name = "TxtA01"
        Me.TxtC01.Location = New System.Drawing.Point(80, 42) : Me.TxtC01.Size = New System.Drawing.Size(150, 24)
        Me.TxtC01.Name = "TxtC01"
        Me.ButtonOK.Location = New System.Drawing.Point(236, 42) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(360, 80)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmItemCh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "代碼變更"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
