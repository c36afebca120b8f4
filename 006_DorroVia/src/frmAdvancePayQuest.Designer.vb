<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancePayQuest
    Inherits frmAdvanceQuest

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmAdvancePayQuest"
        Me.Text = "預付貨款查詢"
    End Sub
End Class
