<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmARAdRec
    Inherits frmBalancePickList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmARAdRec"
        Me.Text = "預收沖帳"
    End Sub
End Class
