<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainprnOrder
    Inherits frmReportHub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = "frmMainprnOrder"
        Me.Text = "訂單明細"
    End Sub
End Class
