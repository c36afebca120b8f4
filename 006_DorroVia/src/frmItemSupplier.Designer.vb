<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemSupplier
    Inherits frmTickList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmItemSupplier"
        Me.Text = "商品供應商"
    End Sub
End Class
