<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPettycash
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ComboC19 = New System.Windows.Forms.ComboBox()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.TxtA01.Location = New System.Drawing.Point(12, 12) : Me.TxtA01.Size = New System.Drawing.Size(120, 24)
        Me.TxtA01.Name = "TxtA01" : Me.TxtA01.ReadOnly = True
        Me.Controls.Add(Me.TxtA01)
        Me.TxtC01.Location = New System.Drawing.Point(138, 12) : Me.TxtC01.Size = New System.Drawing.Size(100, 24)
        Me.TxtC01.Name = "TxtC01"
        Me.Controls.Add(Me.TxtC01)
        Me.ComboC04.Location = New System.Drawing.Point(244, 12) : Me.ComboC04.Size = New System.Drawing.Size(120, 24)
        Me.ComboC04.Name = "ComboC04" : Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC04)
        Me.TxtC03.Location = New System.Drawing.Point(370, 12) : Me.TxtC03.Size = New System.Drawing.Size(258, 24)
        Me.TxtC03.Name = "TxtC03"
        Me.Controls.Add(Me.TxtC03)
        Me.cmdAdd.Location = New System.Drawing.Point(12, 42) : Me.cmdAdd.Size = New System.Drawing.Size(90, 24)
        Me.cmdAdd.Name = "cmdAdd" : Me.cmdAdd.Text = "新增"
        Me.Controls.Add(Me.cmdAdd)
        Me.cmdUpdate.Location = New System.Drawing.Point(108, 42) : Me.cmdUpdate.Size = New System.Drawing.Size(90, 24)
        Me.cmdUpdate.Name = "cmdUpdate" : Me.cmdUpdate.Text = "存檔"
        Me.Controls.Add(Me.cmdUpdate)
        Me.cmdDelete.Location = New System.Drawing.Point(204, 42) : Me.cmdDelete.Size = New System.Drawing.Size(90, 24)
        Me.cmdDelete.Name = "cmdDelete" : Me.cmdDelete.Text = "刪除"
        Me.Controls.Add(Me.cmdDelete)
        Me.cmdClose.Location = New System.Drawing.Point(300, 42) : Me.cmdClose.Size = New System.Drawing.Size(90, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ComboC19.Location = New System.Drawing.Point(396, 42) : Me.ComboC19.Size = New System.Drawing.Size(126, 24)
        Me.ComboC19.Name = "ComboC19" : Me.ComboC19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC19)
        Me.TxtC11.Location = New System.Drawing.Point(528, 42) : Me.TxtC11.Size = New System.Drawing.Size(100, 24)
        Me.TxtC11.Name = "TxtC11" : Me.TxtC11.ReadOnly = True
        Me.Controls.Add(Me.TxtC11)
        Me.DataGridView1.Anchor = CType(13, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 72) : Me.DataGridView1.Size = New System.Drawing.Size(616, 150)
        Me.DataGridView1.Name = "DataGridView1" : Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(Me.DataGridView1)
        Me.DataGridView2.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.Location = New System.Drawing.Point(12, 228) : Me.DataGridView2.Size = New System.Drawing.Size(616, 180)
        Me.DataGridView2.Name = "DataGridView2"
        Me.Controls.Add(Me.DataGridView2)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmPettycash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "零用金"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents ComboC04 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ComboC19 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtC11 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
End Class
