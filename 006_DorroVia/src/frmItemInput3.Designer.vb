<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemInput3
    Inherits frmSheetInput

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmItemInput3"
        Me.Text = "組合商品匯入"
    End Sub
End Class
