<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemReceivedInput
    Inherits frmSheetInput

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmItemReceivedInput"
        Me.Text = "進貨匯入"
    End Sub
End Class
