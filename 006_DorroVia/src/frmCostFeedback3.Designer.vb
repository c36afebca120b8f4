<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostFeedback3
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.cmdUpdate.Location = New System.Drawing.Point(12, 12) : Me.cmdUpdate.Size = New System.Drawing.Size(90, 24) : Me.cmdUpdate.Name = "cmdUpdate" : Me.cmdUpdate.Text = "存檔"
        Me.cmdClose.Location = New System.Drawing.Point(108, 12) : Me.cmdClose.Size = New System.Drawing.Size(90, 24) : Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 366) : Me.DataGridView1.Name = "DataGridView1"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdUpdate, Me.cmdClose, Me.DataGridView1})
        Me.Name = "frmCostFeedback3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回饋方案設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
