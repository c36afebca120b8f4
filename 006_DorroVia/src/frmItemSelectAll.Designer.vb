<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemSelectAll
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.CheckBoxSHO_H = New System.Windows.Forms.CheckBox()
        Me.CheckBoxP = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12) : Me.DataGridView1.Size = New System.Drawing.Size(616, 396)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 420) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24) : Me.ButtonOK.Anchor = CType(6, System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.CheckBoxSHO_H.Location = New System.Drawing.Point(128, 420) : Me.CheckBoxSHO_H.Size = New System.Drawing.Size(110, 24) : Me.CheckBoxSHO_H.Anchor = CType(6, System.Windows.Forms.AnchorStyles)
        Me.CheckBoxSHO_H.Name = "CheckBoxSHO_H" : Me.CheckBoxSHO_H.Text = "顯示"
        Me.CheckBoxP.Location = New System.Drawing.Point(244, 420) : Me.CheckBoxP.Size = New System.Drawing.Size(110, 24) : Me.CheckBoxP.Anchor = CType(6, System.Windows.Forms.AnchorStyles)
        Me.CheckBoxP.Name = "CheckBoxP" : Me.CheckBoxP.Text = "促銷"
        Me.ClientSize = New System.Drawing.Size(640, 456)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.CheckBoxSHO_H)
        Me.Controls.Add(Me.CheckBoxP)
        Me.Name = "frmItemSelectAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品選取"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents CheckBoxSHO_H As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxP As System.Windows.Forms.CheckBox
End Class
