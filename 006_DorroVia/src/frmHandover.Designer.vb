<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHandover
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.TxtTime1 = New System.Windows.Forms.TextBox()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.TxtTime2 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.LabCash = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.TxtC01.Location = New System.Drawing.Point(12, 12) : Me.TxtC01.Size = New System.Drawing.Size(80, 24)
        Me.TxtC01.Name = "TxtC01" : Me.TxtC01.ReadOnly = True
        Me.TxtDay1.Location = New System.Drawing.Point(98, 12) : Me.TxtDay1.Size = New System.Drawing.Size(90, 24)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtTime1.Location = New System.Drawing.Point(194, 12) : Me.TxtTime1.Size = New System.Drawing.Size(50, 24)
        Me.TxtTime1.Name = "TxtTime1"
        Me.TxtDay2.Location = New System.Drawing.Point(250, 12) : Me.TxtDay2.Size = New System.Drawing.Size(90, 24)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtTime2.Location = New System.Drawing.Point(346, 12) : Me.TxtTime2.Size = New System.Drawing.Size(50, 24)
        Me.TxtTime2.Name = "TxtTime2"
        Me.ButtonOK.Location = New System.Drawing.Point(402, 12) : Me.ButtonOK.Size = New System.Drawing.Size(90, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.LabCash.Location = New System.Drawing.Point(498, 15) : Me.LabCash.Size = New System.Drawing.Size(130, 24)
        Me.LabCash.Name = "LabCash"
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 120)
        Me.DataGridView1.Name = "DataGridView1" : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView2.Location = New System.Drawing.Point(12, 168) : Me.DataGridView2.Size = New System.Drawing.Size(616, 120)
        Me.DataGridView2.Name = "DataGridView2" : Me.DataGridView2.ReadOnly = True : Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView3.Location = New System.Drawing.Point(12, 294) : Me.DataGridView3.Size = New System.Drawing.Size(616, 120)
        Me.DataGridView3.Name = "DataGridView3" : Me.DataGridView3.ReadOnly = True : Me.DataGridView3.AllowUserToAddRows = False
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtC01, Me.TxtDay1, Me.TxtTime1, Me.TxtDay2, Me.TxtTime2, Me.ButtonOK, Me.LabCash, Me.DataGridView1, Me.DataGridView2, Me.DataGridView3})
        Me.Name = "frmHandover"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "交班"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTime1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTime2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LabCash As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
End Class
