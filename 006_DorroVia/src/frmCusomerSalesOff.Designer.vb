<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerSalesOff
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboA01 = New System.Windows.Forms.ComboBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.ComboA01.Location = New System.Drawing.Point(12, 12) : Me.ComboA01.Size = New System.Drawing.Size(200, 24) : Me.ComboA01.Name = "ComboA01"
        Me.ComboA01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdAdd.Location = New System.Drawing.Point(224, 12) : Me.cmdAdd.Size = New System.Drawing.Size(90, 24) : Me.cmdAdd.Name = "cmdAdd" : Me.cmdAdd.Text = "新增"
        Me.cmdUpdate.Location = New System.Drawing.Point(320, 12) : Me.cmdUpdate.Size = New System.Drawing.Size(90, 24) : Me.cmdUpdate.Name = "cmdUpdate" : Me.cmdUpdate.Text = "存檔"
        Me.cmdDelete.Location = New System.Drawing.Point(416, 12) : Me.cmdDelete.Size = New System.Drawing.Size(90, 24) : Me.cmdDelete.Name = "cmdDelete" : Me.cmdDelete.Text = "刪除勾選"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.AllowUserToAddRows = False : Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(696, 396)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ClientSize = New System.Drawing.Size(720, 450)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboA01, Me.cmdAdd, Me.cmdUpdate, Me.cmdDelete, Me.DataGridView1})
        Me.Name = "frmCusomerSalesOff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "折扣管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ComboA01 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
