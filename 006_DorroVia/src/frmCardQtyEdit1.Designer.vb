<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardQtyEdit1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtA02 = New System.Windows.Forms.TextBox()
        Me.TxtA03 = New System.Windows.Forms.TextBox()
        Me.TxtA04 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtA01.Location = New System.Drawing.Point(12, 12) : Me.TxtA01.Size = New System.Drawing.Size(150, 24)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA02.Location = New System.Drawing.Point(168, 12) : Me.TxtA02.Size = New System.Drawing.Size(150, 24)
        Me.TxtA02.Name = "TxtA02"
        Me.TxtA03.Location = New System.Drawing.Point(324, 12) : Me.TxtA03.Size = New System.Drawing.Size(150, 24)
        Me.TxtA03.Name = "TxtA03"
        Me.TxtA04.Location = New System.Drawing.Point(480, 12) : Me.TxtA04.Size = New System.Drawing.Size(150, 24)
        Me.TxtA04.Name = "TxtA04"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 42) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtA02)
        Me.Controls.Add(Me.TxtA03)
        Me.Controls.Add(Me.TxtA04)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmCardQtyEdit1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回數券"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA03 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA04 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
