<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerSalesOff
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rbA03C = New System.Windows.Forms.RadioButton()
        Me.rbA03D = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        Me.rbA03C.Location = New System.Drawing.Point(12, 12) : Me.rbA03C.Size = New System.Drawing.Size(110, 24)
        Me.rbA03C.Name = "rbA03C" : Me.rbA03C.Text = "C"
        Me.rbA03D.Location = New System.Drawing.Point(128, 12) : Me.rbA03D.Size = New System.Drawing.Size(110, 24)
        Me.rbA03D.Name = "rbA03D" : Me.rbA03D.Text = "D"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.rbA03C)
        Me.Controls.Add(Me.rbA03D)
        Me.Name = "frmCusomerSalesOff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客折扣"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents rbA03C As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03D As System.Windows.Forms.RadioButton
End Class
