<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmARToReverse
    Inherits frmReverseList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmARToReverse"
        Me.Text = "收款單"
    End Sub
End Class
