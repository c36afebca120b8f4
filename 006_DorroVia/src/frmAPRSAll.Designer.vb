<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAPRSAll
    Inherits frmBalancePickList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmAPRSAll"
        Me.Text = "應付沖帳"
    End Sub
End Class
