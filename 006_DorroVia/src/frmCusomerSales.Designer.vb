<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerSales
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboA03 = New System.Windows.Forms.ComboBox()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.ComboA03.Location = New System.Drawing.Point(12, 12) : Me.ComboA03.Size = New System.Drawing.Size(200, 24) : Me.ComboA03.Name = "ComboA03"
        Me.ComboA03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdUpdate.Location = New System.Drawing.Point(224, 12) : Me.cmdUpdate.Size = New System.Drawing.Size(90, 24) : Me.cmdUpdate.Name = "cmdUpdate" : Me.cmdUpdate.Text = "存檔"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.AllowUserToAddRows = False : Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 366)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboA03, Me.cmdUpdate, Me.DataGridView1})
        Me.Name = "frmCusomerSales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "持卡折扣設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ComboA03 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
