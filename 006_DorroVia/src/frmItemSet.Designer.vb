<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemSet
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridSets = New System.Windows.Forms.DataGridView With {.Location = New System.Drawing.Point(12, 12), .Size = New System.Drawing.Size(616, 170), .Name = "GridSets"}
        Me.GridMembers = New System.Windows.Forms.DataGridView With {.Location = New System.Drawing.Point(12, 188), .Size = New System.Drawing.Size(616, 190), .Name = "GridMembers"}
        Me.cmdUpdate = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(12, 388), .Size = New System.Drawing.Size(110, 24), .Name = "cmdUpdate", .Text = "存檔"}
        Me.cmdClose = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(128, 388), .Size = New System.Drawing.Size(110, 24), .Name = "cmdClose", .Text = "關閉"}
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GridSets, Me.GridMembers, Me.cmdUpdate, Me.cmdClose})
        Me.Name = "frmItemSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "配對折扣管理"
    End Sub
    Friend WithEvents GridSets As System.Windows.Forms.DataGridView
    Friend WithEvents GridMembers As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
