<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceRecQuest
    Inherits frmAdvanceQuest

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmAdvanceRecQuest"
        Me.Text = "預收貨款查詢"
    End Sub
End Class
