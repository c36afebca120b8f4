<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPurchaseToDep
    Inherits frmTickList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmPurchaseToDep"
        Me.Text = "採購訂金轉入"
    End Sub
End Class
