<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemRecPur
    Inherits frmTickList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmItemRecPur"
        Me.Text = "採購單轉進貨"
    End Sub
End Class
