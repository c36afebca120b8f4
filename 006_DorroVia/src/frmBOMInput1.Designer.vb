<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBOMInput1
    Inherits frmSheetInput

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmBOMInput1"
        Me.Text = "BOM匯入"
    End Sub
End Class
