<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainprnPurchase
    Inherits frmReportHub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmMainprnPurchase"
        Me.Text = "採購明細"
    End Sub
End Class
