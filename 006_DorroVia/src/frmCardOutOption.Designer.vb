<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardOutOption
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.cmdAdd.Location = New System.Drawing.Point(12, 12) : Me.cmdAdd.Size = New System.Drawing.Size(90, 24) : Me.cmdAdd.Name = "cmdAdd" : Me.cmdAdd.Text = "新增"
        Me.cmdClose.Location = New System.Drawing.Point(108, 12) : Me.cmdClose.Size = New System.Drawing.Size(90, 24) : Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.DataGridView1.Anchor = CType(13, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(696, 230) : Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView2.ReadOnly = True : Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.Location = New System.Drawing.Point(12, 278) : Me.DataGridView2.Size = New System.Drawing.Size(696, 160) : Me.DataGridView2.Name = "DataGridView2"
        Me.ClientSize = New System.Drawing.Size(720, 450)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdAdd, Me.cmdClose, Me.DataGridView1, Me.DataGridView2})
        Me.Name = "frmCardOutOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回數券/提貨券管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
End Class
