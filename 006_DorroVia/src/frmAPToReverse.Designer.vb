<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAPToReverse
    Inherits frmReverseList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmAPToReverse"
        Me.Text = "付款單"
    End Sub
End Class
