<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustOrderInChack
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.Label2.Location = New System.Drawing.Point(12, 12) : Me.Label2.Size = New System.Drawing.Size(110, 24)
        Me.Label2.Name = "Label2"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmCustOrderInChack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "訂單檢查"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
