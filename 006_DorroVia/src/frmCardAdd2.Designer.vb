<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardAdd2
    Inherits frmCardAdd

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "顧客代碼"
        Me.Label2.Text = "目前積點"
        Me.Name = "frmCardAdd2"
        Me.Text = "積點變更"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
