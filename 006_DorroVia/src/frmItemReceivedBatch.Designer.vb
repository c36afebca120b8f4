<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemReceivedBatch
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.TxtDate1 = New System.Windows.Forms.TextBox()
        Me.TxtDate2 = New System.Windows.Forms.TextBox()
        Me.btnQry = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "廠商", .Location = New System.Drawing.Point(12, 15), .AutoSize = True})
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "日期", .Location = New System.Drawing.Point(176, 15), .AutoSize = True})
        Me.TxtC02.Location = New System.Drawing.Point(60, 12) : Me.TxtC02.Size = New System.Drawing.Size(110, 24) : Me.TxtC02.Name = "TxtC02"
        Me.TxtDate1.Location = New System.Drawing.Point(224, 12) : Me.TxtDate1.Size = New System.Drawing.Size(100, 24) : Me.TxtDate1.Name = "TxtDate1"
        Me.TxtDate2.Location = New System.Drawing.Point(330, 12) : Me.TxtDate2.Size = New System.Drawing.Size(100, 24) : Me.TxtDate2.Name = "TxtDate2"
        Me.btnQry.Location = New System.Drawing.Point(436, 12) : Me.btnQry.Size = New System.Drawing.Size(80, 24) : Me.btnQry.Name = "btnQry" : Me.btnQry.Text = "查詢"
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 340) : Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.AllowUserToAddRows = False : Me.DataGridView1.AllowUserToDeleteRows = False
        Me.ButtonOK.Location = New System.Drawing.Point(12, 388) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtC02, Me.TxtDate1, Me.TxtDate2, Me.btnQry, Me.DataGridView1, Me.ButtonOK})
        Me.Name = "frmItemReceivedBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "廠商發票批改"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDate2 As System.Windows.Forms.TextBox
    Friend WithEvents btnQry As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
