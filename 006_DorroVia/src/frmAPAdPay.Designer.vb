<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAPAdPay
    Inherits frmBalancePickList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmAPAdPay"
        Me.Text = "預付沖帳"
    End Sub
End Class
