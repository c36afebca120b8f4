<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemMaterials
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblItem.Location = New System.Drawing.Point(12, 9) : Me.lblItem.Size = New System.Drawing.Size(600, 24)
        Me.lblItem.Name = "lblItem"
        Me.DataGridView1.Location = New System.Drawing.Point(12, 40) : Me.DataGridView1.Size = New System.Drawing.Size(600, 320)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.AllowUserToAddRows = False : Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.btnAdd.Location = New System.Drawing.Point(12, 370) : Me.btnAdd.Size = New System.Drawing.Size(110, 30)
        Me.btnAdd.Name = "btnAdd" : Me.btnAdd.Text = "新增材料"
        Me.btnDel.Location = New System.Drawing.Point(128, 370) : Me.btnDel.Size = New System.Drawing.Size(110, 30)
        Me.btnDel.Name = "btnDel" : Me.btnDel.Text = "刪除材料"
        Me.btnSave.Location = New System.Drawing.Point(386, 370) : Me.btnSave.Size = New System.Drawing.Size(110, 30)
        Me.btnSave.Name = "btnSave" : Me.btnSave.Text = "存檔"
        Me.btnClose.Location = New System.Drawing.Point(502, 370) : Me.btnClose.Size = New System.Drawing.Size(110, 30)
        Me.btnClose.Name = "btnClose" : Me.btnClose.Text = "關閉"
        For Each b As System.Windows.Forms.Button In {Me.btnAdd, Me.btnDel, Me.btnSave, Me.btnClose}
            b.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Next
        Me.ClientSize = New System.Drawing.Size(624, 410)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblItem, Me.DataGridView1, Me.btnAdd, Me.btnDel, Me.btnSave, Me.btnClose})
        Me.Name = "frmItemMaterials"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "加工設定"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
