<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemInput4
    Inherits frmSheetInput

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmItemInput4"
        Me.Text = "匯入"
    End Sub
End Class
