<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmARToReverse
    Inherits frmReverseList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtA01.Location = New System.Drawing.Point(12, 12) : Me.TxtA01.Size = New System.Drawing.Size(400, 24)
        Me.TxtA01.Name = "TxtA01" : Me.TxtA01.ReadOnly = True
        Me.cmdDelete.Location = New System.Drawing.Point(418, 12) : Me.cmdDelete.Size = New System.Drawing.Size(100, 24)
        Me.cmdDelete.Name = "cmdDelete" : Me.cmdDelete.Text = "刪除"
        Me.ButtonOK.Location = New System.Drawing.Point(528, 12) : Me.ButtonOK.Size = New System.Drawing.Size(100, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "關閉"
        Me.DataGridView1.Anchor = CType(13, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 200)
        Me.DataGridView1.Name = "DataGridView1" : Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView2.ReadOnly = True : Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.Location = New System.Drawing.Point(12, 248) : Me.DataGridView2.Size = New System.Drawing.Size(616, 160)
        Me.DataGridView2.Name = "DataGridView2"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Name = "frmARToReverse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "收款單"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
